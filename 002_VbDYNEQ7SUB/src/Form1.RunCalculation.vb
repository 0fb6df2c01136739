' Runs the whole seismic response calculation from the form and then displays and prints its
' results. When CheckBox1 is ticked it only copies the current wave into the working wave and
' hands off to fill_Click. Otherwise it writes the condition files, validates the filter settings,
' saves the input, and clears old output files from DYN_PATH. It then launches a chain of external
' programs in a fixed order, reading each one's output files before the next step. The shared flag
' dinf.snd may be cleared for the run, and every exit path taken after that point puts it back.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports AECLicense2
Imports System.Math

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

#Region "変数の参照設定"
#End Region

#Region "解析計算"
    ''' <summary>
    ''' All file names used below are relative, so the ChDrive/ChDir to DYN_PATH must happen before
    ''' any condition file is written, deleted or read.
    ''' </summary>
    Private Sub cal_Click()

        Dim i As Integer
        ' In this branch no analysis runs: the source wave is copied into twav sample by sample,
        ' scaled when dwav.max_sw is nonzero (max_sw=1, max=2.5, dat=0.4 gives 1.0), and
        ' fill_Click continues from there.
        If CheckBox1.Checked = True Then
            twav.ws = dcnt.ws
            twav.tim = dwav.tim
            ' ReDim to ws gives ws+1 elements, but only indices 0 to ws-1 are filled by the loop.
            ReDim twav.dat(twav.ws)
            For j = 0 To dcnt.ws - 1
                If dwav.max_sw = 0 Then
                    twav.dat(j) = dwav.dat(j)
                Else
                    twav.dat(j) = dwav.dat(j) * dwav.max
                End If
            Next j
            Call fill_Click()
        Else
            FLIP_SW = False
            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            ' These four calls write the basic, soil-layer, liquefaction and input-wave conditions
            ' in this order, before savefile and the checks that compare saved data.
            Call put_kihon_jk()
            Call put_dosou_jk()
            Call put_ekijyo_jk()
            Call put_jnami_jk()
            ' In VB And binds tighter than Or, so this reads as (kijyun=0 And tp=6 And snd=1) Or
            ' (kijyun=0 And tp=12 And snd=1); the same test reappears at 398 to pick the result
            ' display.
            If dinf.kijyun = 0 And dfil.tp = 6 And dinf.snd = 1 Or dinf.kijyun = 0 And dfil.tp = 12 And dinf.snd = 1 Then
                Dim msg As String = ""
                ' Later checks overwrite msg, so the range-specific message wins. For example,
                ' tp=12, sbs_sw=1, sbs=0.5 and sbs2=0 matches only the check at 49. Any value
                ' under 0.0001 counts as not set.
                If dfil.tp = 6 And dfil.sbs < 0.0001 Then
                    msg = "桟橋用のフィルター条件が未設定です。構造物の固有周期と応答スペクトルの減衰定数を確認して下さい。"
                End If
                If dfil.tp = 12 And dfil.sbs < 0.0001 Then
                    msg = "胸壁用のフィルター条件が未設定です。構造物の固有周期と応答スペクトルの減衰定数を確認して下さい。"
                End If
                If dfil.tp = 12 And dfil.sbs_sw = 1 And (dfil.sbs < 0.0001 Or dfil.sbs2 < 0.0001) Then
                    msg = "胸壁用のフィルター条件が未設定です。構造物の固有周期範囲と応答スペクトルの減衰定数を確認して下さい。"
                End If
                If dfil.tp = 6 And dfil.sbs_sw = 1 And (dfil.sbs < 0.0001 Or dfil.sbs2 < 0.0001) Then
                    msg = "桟橋用のフィルター条件が未設定です。構造物の固有周期範囲と応答スペクトルの減衰定数を確認して下さい。"
                End If
                If msg.Equals("") = False Then
                    MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "注意")
                    Exit Sub
                End If
            End If

            ' i is passed to savefile here, and the analysis at 77 only proceeds when i is not
            ' negative.
            Call savefile("EDT", 1, i)

            ' When the edited data differs from the original, the user is asked to save. An
            ' untitled file goes through the save-as path. A failed save or Cancel stops the run,
            ' and No continues without saving.
            If chk_data("EDT", "ORG") = True Then
                Dim bton As System.Windows.Forms.DialogResult _
                = MsgBox("検討条件が更新されています。保存しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, "保存確認")
                If bton = DialogResult.Yes Then
                    If SaveFileDialog1.FileName = "無題" Then
                        If add_save_Click() = False Then Exit Sub
                    Else
                        If save_Click() = False Then Exit Sub
                    End If
                ElseIf bton = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            If i >= 0 Then
                FILTER_SW = False
                ' Earlier results are deleted first so that none of the later read steps can pick
                ' up output left over from a previous run if an external program fails to write
                ' its own.
                If Dir("JES00000.PDT") <> "" Then
                    Kill("JES00000.PDT")
                End If
                If Dir("JES00010.PDT") <> "" Then
                    Kill("JES00010.PDT")
                End If
                If Dir("JES00020.PDT") <> "" Then
                    Kill("JES00020.PDT")
                End If
                If Dir("JES00030.PDT") <> "" Then
                    Kill("JES00030.PDT")
                End If
                If Dir("JES00040.PDT") <> "" Then
                    Kill("JES00040.PDT")
                End If
                If Dir("sek_kh.dat") <> "" Then
                    Kill("sek_kh.dat")
                End If
                If Dir("fu_spc.csv") <> "" Then
                    Kill("fu_spc.csv")
                End If
                If Dir("kekks.csv") <> "" Then
                    Kill("kekks.csv")
                End If
                If Dir("ACSP_ANS") <> "" Then
                    Kill("ACSP_ANS")
                End If
                If Dir("SOEP_ANS") <> "" Then
                    Kill("SOEP_ANS")
                End If
                If Dir("wave_ans") <> "" Then
                    Kill("wave_ans")
                End If
                If Dir("SMAC_OUT") <> "" Then
                    Kill("SMAC_OUT")
                End If
                If Dir("wave_in") <> "" Then
                    Kill("wave_in")
                End If
                If Dir("加速度フーリエスペクトル1.BMP") <> "" Then
                    Kill("加速度フーリエスペクトル1.BMP")
                End If
                If Dir("加速度フーリエスペクトル2.BMP") <> "" Then
                    Kill("加速度フーリエスペクトル2.BMP")
                End If
                If Dir("加速度応答スペクトル1.BMP") <> "" Then
                    Kill("加速度応答スペクトル1.BMP")
                End If
                If Dir("加速度応答スペクトル2.BMP") <> "" Then
                    Kill("加速度応答スペクトル2.BMP")
                End If
                If Dir("加速度応答スペクトル3.BMP") <> "" Then
                    Kill("加速度応答スペクトル3.BMP")
                End If
                If Dir("地表面加速度波形1.BMP") <> "" Then
                    Kill("地表面加速度波形1.BMP")
                End If
                If Dir("地表面加速度波形2.BMP") <> "" Then
                    Kill("地表面加速度波形2.BMP")
                End If
                If Dir("入力加速度波形.BMP") <> "" Then
                    Kill("入力加速度波形.BMP")
                End If
                ' The wildcard removes every per-layer shear-stress bitmap written by the loop at
                ' 366, which all end in "S.BMP".
                If Dir("*S.BMP") <> "" Then
                    Kill("*S.BMP")
                End If

                ' The three seismic coefficients and their text boxes are reset to 0.000 so an
                ' aborted run does not show the previous values.
                dfil.snd = 0.0R
                dfil.snd1 = 0.0R
                dfil.snd2 = 0.0R
                Txt_0500.Text = Format(0.0R, "0.000")
                Txt_0501.Text = Format(0.0R, "0.000")
                Txt_0502.Text = Format(0.0R, "0.000")

                Call savefile("CAL", 1, i)

                If dinf.smac_b2 = 1 Then Call smac_b2()
                Call wave_disp(0)
                ' Everything after this depends on cal_data_make succeeding; if it returns False
                ' the sub ends silently.
                If cal_data_make() = True Then

                    dwav.tim2 = dwav.tim
                    cal_data_make2()
                    ' The run date and time are stored as two-digit strings taken from the same
                    ' clock, one call per field.
                    dinf.dt(0) = Format(Date.Now, "yy")
                    dinf.dt(1) = Format(Date.Now, "MM")
                    dinf.dt(2) = Format(Date.Now, "dd")
                    dinf.tm(0) = Format(Date.Now, "HH")
                    dinf.tm(1) = Format(Date.Now, "mm")
                    dinf.tm(2) = Format(Date.Now, "ss")
                    Dim keisan As Boolean = False
                    ' For a pull-back analysis, snd is cleared so no coefficient is calculated,
                    ' and keisan records that it must be set back to 1. Each abort path below and
                    ' the end of the else branch at 439 restore it.
                    If dinf.gyaku = 1 And dinf.keisan = 0 Then
                        If dinf.snd = 1 Then
                            dinf.snd = 0
                            keisan = True
                            Dim bton As System.Windows.Forms.DialogResult _
                                = MsgBox("この解析は引き戻し解析となります。また、引き戻し解析のため照査用震度の算出は省略します", MsgBoxStyle.Information, "計算確認")
                        Else
                            Dim bton As System.Windows.Forms.DialogResult _
                                = MsgBox("この解析は引き戻し解析となります", MsgBoxStyle.Information, "計算確認")
                        End If
                    End If

                    Call check_list()

                    Dim SND_flag As Boolean = False
                    ' Under kijyun=1 with tp2=0, snd is likewise cleared for the external run and
                    ' SND_flag makes the end of the run restore it and print through sek_kh_prn2.
                    If dinf.kijyun = 1 And dinf.snd = 1 And dfil.tp2 = 0 Then
                        dinf.snd = 0
                        SND_flag = True
                    End If

                    Call wave_in_bmp()

                    ' The form is disabled while the external program runs. The loop polls it in
                    ' 10 ms waits until it exits. Exit code 0 continues, and any other code
                    ' re-enables the form, restores snd and aborts. The same pattern is repeated
                    ' for every later program.
                    Dim d As System.Diagnostics.Process
                    Me.Enabled = False
                    d = System.Diagnostics.Process.Start("AECDYNEQ.exe")
                    While True
                        If d.HasExited Then
                            Dim ii As Integer = d.ExitCode
                            d.Close()
                            d.Dispose()
                            If ii = 0 Then
                                Exit While
                            Else
                                Me.Enabled = True
                                Me.Activate()
                                MsgBox("応答解析にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
                                If keisan = True Or SND_flag = True Then dinf.snd = 1
                                Exit Sub
                            End If
                        Else
                            d.WaitForExit(10)
                        End If
                    End While
                    Me.Enabled = True
                    Me.Activate()
                    ' chk_syuusoku reads the layer results and sets dsou_cnt; zero rows means the
                    ' analysis produced nothing, so the run stops before any result display.
                    Call trans_read()
                    Call chk_syuusoku()
                    If dsou_cnt < 1 Then
                        MsgBox("未解析のため表示する項目がありません", MsgBoxStyle.Exclamation, "解析エラー")
                        If keisan = True Or SND_flag = True Then dinf.snd = 1
                        Exit Sub
                    End If
                    結果ToolStripMenuItem.PerformClick()

                    Call cal_jyouken_prn()
                    Call wave_in_prn()
                    Call dsou_jyouken_prn()
                    ' Form3 is shown owned by this form as a progress window and its label is
                    ' updated before each long step; every later abort closes it.
                    Me.Enabled = False
                    Form3_Load_sw = True
                    Form3.Show(Me)
                    Form3.Lbl_0701.Text = "入力波形を応答スペクトルに変換"
                    Form3.Refresh()
                    ' Mode 0 turns the input wave into a response spectrum; modes 1 and 2 at 295
                    ' and 399 handle the output wave and the coefficient case.
                    Call ospe_cal(0)
                    Call ospe_disp(0)

                    ' Extracting waves at chosen elevations is optional and runs hidden only when
                    ' out_wv is 1.
                    If dinf.out_wv = 1 Then
                        Me.Enabled = False
                        d = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo With {.FileName = "modoki_f.exe", _
                                                                                                            .WindowStyle = ProcessWindowStyle.Hidden})
                        While True
                            If d.HasExited Then
                                Dim ii As Integer = d.ExitCode
                                d.Close()
                                d.Dispose()
                                If ii = 0 Then
                                    Exit While
                                Else
                                    Form3.Close()
                                    Me.Enabled = True
                                    Me.Activate()
                                    MsgBox("任意標高の波形取り出しで異常終了しました", MsgBoxStyle.Exclamation, "エラー")
                                    If keisan = True Or SND_flag = True Then dinf.snd = 1
                                    Exit Sub
                                End If
                            Else
                                d.WaitForExit(10)
                            End If
                        End While
                    End If
                    Call wave_read()
                    Call wave_disp(1)
                    Call wave_ans_pfm()
                    Call wave_ans_prn()

                    Me.Enabled = False
                    d = System.Diagnostics.Process.Start("CalKh.exe")
                    While True
                        If d.HasExited Then
                            Dim ii As Integer = d.ExitCode
                            d.Close()
                            d.Dispose()
                            If ii = 0 Then
                                ' With the same precedence rule this is snd=0 Or (kijyun=0 And
                                ' tp=6) Or (kijyun=0 And tp=12) Or (kijyun=1 And tp2=0). For
                                ' example, kijyun=1, tp2=1, snd=1 gives FILTER_SW True, so
                                ' kekks_read runs at 291.
                                If dinf.snd = 0 Or dinf.kijyun = 0 And dfil.tp = 6 Or _
                                    dinf.kijyun = 0 And dfil.tp = 12 Or dinf.kijyun = 1 And dfil.tp2 = 0 Then
                                    FILTER_SW = False
                                Else
                                    FILTER_SW = True
                                End If


                                Exit While
                            Else
                                Form3.Close()
                                Me.Enabled = True
                                Me.Activate()
                                MsgBox("出力波形の処理にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
                                If keisan = True Or SND_flag = True Then dinf.snd = 1
                                Exit Sub
                            End If
                        Else
                            d.WaitForExit(10)
                        End If
                    End While
                    If FILTER_SW = True Then Call kekks_read()
                    Call wave_disp(1)
                    Form3.Lbl_0701.Text = "出力波形を応答スペクトルに変換"
                    Form3.Refresh()
                    Call ospe_cal(1)
                    Form3.PrgBar_04.Visible = False
                    Form3.Lbl_0701.Text = "帳票作成"
                    Form3.Refresh()
                    ' The liquefaction records are cleared before the optional liquefaction step
                    ' so that a run without it shows no stale values.
                    Call eki_jk_cls()
                    ' Two hidden programs run in order for liquefaction: first maximum
                    ' acceleration, then maximum strain and shear stress. Their output is then
                    ' read, tabled and drawn. This step is skipped when no layers are to be
                    ' calculated.
                    If dinf.eki = 1 And dcnt.cal_ns > 0 Then
                        Me.Enabled = False
                        Dim info_eki = New System.Diagnostics.ProcessStartInfo
                        info_eki.FileName = "modoki_a.exe"
                        info_eki.WindowStyle = ProcessWindowStyle.Hidden

                        d = System.Diagnostics.Process.Start(info_eki)
                        While True
                            If d.HasExited Then
                                Dim ii As Integer = d.ExitCode
                                d.Close()
                                d.Dispose()
                                If ii = 0 Then
                                    Exit While
                                Else
                                    Form3.Close()
                                    Me.Enabled = True
                                    Me.Activate()
                                    MsgBox("液状化判定／最大加速度の取出しで異常終了しました", MsgBoxStyle.Exclamation, "エラー")
                                    If keisan = True Or SND_flag = True Then dinf.snd = 1
                                    Exit Sub
                                End If
                            Else
                                d.WaitForExit(10)
                            End If
                        End While

                        info_eki.FileName = "modoki_s.exe"
                        info_eki.WindowStyle = ProcessWindowStyle.Hidden
                        d = System.Diagnostics.Process.Start(info_eki)
                        While True
                            If d.HasExited Then
                                Dim ii As Integer = d.ExitCode
                                d.Close()
                                d.Dispose()
                                If ii = 0 Then
                                    Exit While
                                Else
                                    Form3.Close()
                                    Me.Enabled = True
                                    Me.Activate()
                                    MsgBox("液状化判定／最大ひずみ、最大せん断応力の取出しで異常終了しました", MsgBoxStyle.Exclamation, "エラー")
                                    If keisan = True Or SND_flag = True Then dinf.snd = 1
                                    Exit Sub
                                End If
                            Else
                                d.WaitForExit(10)
                            End If
                        End While

                        Call eki_read()
                        Call eki_grid()
                        If dinf.h_eki = 1 And dinf.eki = 1 Then
                            Call stras_grid()
                        End If
                        Call eki_disp()

                        ' Both pictures stay hidden while each layer's chart is redrawn and saved,
                        ' and are shown again after the loop.
                        Pic_せん断時刻歴軸値.Visible = False
                        Pic_せん断時刻歴.Visible = False
                        ChDrive(DYN_PATH)
                        ChDir(DYN_PATH)

                        Txt_d1501.Text = "0"
                        Txt_d1502.Text = "0"
                        Chk_d1501.Checked = False
                        Dim g As Graphics = Nothing
                        ' This loop reuses i, and layers are numbered from 1. Layer i+1 is read
                        ' and drawn, the chart is copied into the axis picture at offset (68,27)
                        ' and saved; i=0 gives せん断応力時刻歴001S.BMP.
                        For i = 0 To dcnt.cal_ns - 1
                            Call stras_read(i + 1)
                            Call stras_disp(i + 1)

                            ' The previous Graphics is disposed before a new one is taken from the
                            ' image, and the last one is disposed at 387.
                            If g IsNot Nothing Then g.Dispose()
                            g = Graphics.FromImage(Pic_せん断時刻歴軸値.Image)
                            g.DrawImage(Pic_せん断時刻歴.Image, New Point(68, 27))
                            Pic_せん断時刻歴軸値.Refresh()
                            Pic_せん断時刻歴軸値.Image.Save("せん断応力時刻歴" & Format(i + 1, "000") & "S.BMP", Imaging.ImageFormat.Bmp)

                            ' The sample with the largest absolute value is kept with its sign.
                            ' For {0.3, -0.8, 0.5}, sdt becomes -0.8. The strict comparison keeps
                            ' the first of equal peaks, and if every sample is zero, 0 is stored.
                            Dim sdw As Double = 0.0R
                            Dim sdt As Double = 0.0R
                            For j = 0 To twav.ws - 1
                                If sdw < Abs(dat(j)) Then
                                    sdw = Abs(dat(j))
                                    sdt = dat(j)
                                End If
                            Next j
                            deki(i).stm_r = sdt

                        Next i
                        If g IsNot Nothing Then g.Dispose()

                        Pic_せん断時刻歴軸値.Visible = True
                        Pic_せん断時刻歴.Visible = True
                        Call ekijyou_prn()
                    End If

                    Call ospe_disp(1)
                    Call fsp_read()
                    Call fsp_disp()
                    Call fu_spe_prn()
                    ' The coefficient case for kijyun=0 shows the computed coefficient and the
                    ' filter parameters used; the label at 405/408 depends on whether tp is 6 or
                    ' 12.
                    If dinf.kijyun = 0 And dfil.tp = 6 And dinf.snd = 1 Or dinf.kijyun = 0 And dfil.tp = 12 And dinf.snd = 1 Then
                        Call ospe_cal(2)
                        Call ospe_disp(2)
                        Call ospe_disp(1)
                        Txt_0500.Text = Format(dfil.snd, "##0.000")
                        Lbl_0505.Text = dfil.sbs
                        If dfil.tp = 6 Then
                            Lbl_0506.Text = dfil.sbg
                        End If
                        If dfil.tp = 12 Then
                            Lbl_0506.Text = dfil.khg
                        End If
                        Lbl_0507.Text = dinf.sp_bun
                        Lbl_0508.Text = dinf.sp_min
                        Lbl_0509.Text = dinf.sp_max

                        Call sek_kh_prn()

                        Form3.Close()
                        Me.Enabled = True
                        Me.Activate()

                        Tab_05.SelectedTab = TabPage9
                        Tsb_05.PerformClick()
                    Else
                        ' Otherwise a coefficient is only read and printed when snd is still 1,
                        ' which is not the case when keisan or SND_flag cleared it above.
                        If dinf.snd = 1 Then
                            Call snd_read()
                            Call sek_kh_prn()
                        End If

                        Form3.Close()
                        Me.Enabled = True
                        Me.Activate()

                        Tab_05.SelectedTab = TabPage9
                        Tsb_05.PerformClick()
                        If SND_flag = True Then
                            dinf.snd = 1
                            Call sek_kh_prn2()
                            Txt_0500.Text = Format(dfil.snd, "##0.000")
                        End If
                        If keisan = True Then dinf.snd = 1
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "液状化検討"
    ''' <summary>
    ''' Indices 0 to 100 are cleared, 101 records in all. Fields meaning "no value" are set to -99
    ''' or -1 rather than 0.
    ''' </summary>
    Private Sub eki_jk_cls()
        Dim i As Integer
        For i = 0 To 100
            deki(i).jatu = 0
            deki(i).jatu2 = 0
            deki(i).t_nti = 0.0R
            deki(i).h_nti0 = 0.0R
            deki(i).h_nti1 = -99
            deki(i).h_nti2 = -99
            deki(i).h_nti3 = -99
            deki(i).acc = 0.0R
            deki(i).sts = 0.0R
            deki(i).stm = 0.0R
            deki(i).t_acc = 0.0R
            deki(i).kekka = 0
            deki(i).k_34 = 0
            deki(i).hosei = 0
            deki(i).hosei_ks = 0.0R
            deki(i).h_acc = 0.0R
            deki(i).h_fl = -1
            deki(i).FL = -1
            deki(i).h_kekka = 0
            deki(i).dr = 0.0R
            deki(i).d1 = 0.0R
            deki(i).nef = 0.0R
            deki(i).ca = 0.0R
        Next
    End Sub

#End Region

#Region "終了確認"
    ''' <summary>
    ''' SOEP_ANS starts with a row count k, followed by k rows of fixed 12-character columns. The
    ''' last row carries only the first four columns, and its remaining six values are set to zero.
    ''' </summary>
    Private Sub chk_syuusoku()

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim set_file As String
        Dim msg As String
        Dim myReader As StreamReader
        Dim k As Integer

        set_file = "SOEP_ANS"
        myReader = My.Computer.FileSystem.OpenTextFileReader(set_file, System.Text.Encoding.GetEncoding("UTF-8"))

        msg = myReader.ReadLine
        ' Val returns 0 for a missing or non-numeric first line, so k becomes 0 and cal_Click then
        ' stops with its no-results message.
        k = Val(msg)
        For i = 0 To k - 1
            If i = k - 1 Then
                msg = myReader.ReadLine
                soeplv(i) = Val(Mid(msg, 1, 12))
                ksokudo(i) = Val(Mid(msg, 13, 12))
                zheni(i) = Val(Mid(msg, 25, 12))
                sheni(i) = Val(Mid(msg, 37, 12))
                sendan(i) = 0.0R
                hizumi(i) = 0.0R
                gousei0(i) = 0.0R
                gousei1(i) = 0.0R
                gensui(i) = 0.0R
                syusoku(i) = 0.0R
            Else
                msg = myReader.ReadLine
                soeplv(i) = Val(Mid(msg, 1, 12))
                ksokudo(i) = Val(Mid(msg, 13, 12))
                zheni(i) = Val(Mid(msg, 25, 12))
                sheni(i) = Val(Mid(msg, 37, 12))
                sendan(i) = Val(Mid(msg, 49, 12))
                hizumi(i) = Val(Mid(msg, 61, 12))
                gousei0(i) = Val(Mid(msg, 73, 12))
                gousei1(i) = Val(Mid(msg, 85, 12))
                gensui(i) = Val(Mid(msg, 97, 12))
                syusoku(i) = Val(Mid(msg, 109, 12))
            End If
            ' Each level is shifted by the top layer's hl. For example, a read value of -1.5 with
            ' hl=10 gives 8.5.
            soeplv(i) = dsou(0).hl + soeplv(i)
        Next i
        myReader.Close()

        ' dsou_cnt is the row count that cal_Click tests at 215.
        dsou_cnt = k

    End Sub

#End Region

#Region "液状化予測"

    ''' <summary>
    ''' Both charts are drawn directly into the images of the two pictures, and each Graphics object
    ''' is disposed straight after its paint routine.
    ''' </summary>
    Private Sub eki_disp()
        Dim g As Graphics = Graphics.FromImage(Pic_液状化予測.Image)
        myPainting_液状化予測(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_液状化予測軸値.Image)
        myPainting_液状化予測軸値(g)
        g.Dispose()
    End Sub

#End Region

End Class
