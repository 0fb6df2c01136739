' Runs the external FLIP program and brings its results back, or copies FLIP soil layers into the
' equivalent-linear conditions. Btn_0607 reads the program path, writes the input wave, adds
' stress output through FLIP_DT33 and deletes old result files. It then starts the program in the
' FLIP解析 folder and waits for it to end. On a zero exit code it loads ff.24 through FLIP_ANS_WAVE,
' reads FLIP_MAX.csv and FLIP_STRS.csv into the shared arrays, and prints with FLIP_SW set. Each
' exit path resets the current directory to DYN_PATH and re-enables the form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '**********************************************
    ' FLIP解析ナビゲータ ３：解析実行
    '**********************************************
    Private Sub Btn_0607_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0607.Click
        Dim i, j As Integer
        Dim exe_name As String
        Dim sc As Double
        Dim ne, nt As Integer
        Dim sp() As String
        Dim sr As System.IO.StreamReader
        Dim sw As System.IO.StreamWriter

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        On Error GoTo Err_Renamed

        'FLIPプログラム（Btn_0615 で選択、EXE_NAME.DAT の1行目）
        sr = My.Computer.FileSystem.OpenTextFileReader(DYN_PATH & "\FLIP解析\EXE_NAME.DAT", System.Text.Encoding.GetEncoding("UTF-8"))
        ' Only the first line is read here, so the bitness line written by Btn_0615 is ignored,
        ' and quotes are removed so the path can be passed to Process.Start.
        exe_name = sr.ReadLine.Replace("""", "")
        sr.Close()

        '入力地震波 WAVEFILE.txt（件数,時間間隔 と dwav_F、最大値補正時は max に換算）
        sc = 1.0#
        ' The wave is rescaled to the target peak, keeping its sign. For example, max 300 and
        ' max_wav -150 give sc = 2. A zero max_wav leaves sc at 1, which avoids dividing by zero.
        If dwav_F.max_sw = 1 And dwav_F.max_wav <> 0.0# Then sc = dwav_F.max / Math.Abs(dwav_F.max_wav)
        sw = My.Computer.FileSystem.OpenTextFileWriter(DYN_PATH & "\FLIP解析\WAVEFILE.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
        ' The first line holds the sample count and the time step, and dcnt_F.ws value lines
        ' follow.
        sw.WriteLine(dcnt_F.ws.ToString & "," & dwav_F.tim.ToString)
        For i = 0 To dcnt_F.ws - 1
            sw.WriteLine(Format(dwav_F.dat(i) * sc, "###0.0000000000"))
        Next
        sw.Close()

        'FLIP_CAL.dat に応力の出力（STRS）を追加
        Call FLIP_DT33()

        '前回の解析結果を消去
        If Dir(DYN_PATH & "\FLIP解析\ff.24") <> "" Then Kill(DYN_PATH & "\FLIP解析\ff.24")
        If Dir(DYN_PATH & "\FLIP解析\FF.1") <> "" Then Kill(DYN_PATH & "\FLIP解析\FF.1")
        If Dir(DYN_PATH & "\FLIP解析\FLIP_MAX.csv") <> "" Then Kill(DYN_PATH & "\FLIP解析\FLIP_MAX.csv")
        If Dir(DYN_PATH & "\FLIP解析\FLIP_STRS.csv") <> "" Then Kill(DYN_PATH & "\FLIP解析\FLIP_STRS.csv")

        'FLIP解析フォルダで実行、終了まで画面は操作不可
        Me.Enabled = False
        ' The program is started from this folder so it finds WAVEFILE.txt and FLIP_CAL.dat and
        ' writes its outputs there.
        ChDir(DYN_PATH & "\FLIP解析")
        Dim d As System.Diagnostics.Process
        d = System.Diagnostics.Process.Start(exe_name)
        ' Polls on the UI thread in 10 ms waits until the process ends. A non-zero exit code
        ' restores the directory and form, then leaves without reading results.
        While True
            If d.HasExited Then
                Dim ii As Integer = d.ExitCode
                d.Close()
                d.Dispose()
                If ii = 0 Then
                    Exit While
                Else
                    ChDrive(DYN_PATH)
                    ChDir(DYN_PATH)
                    Me.Enabled = True
                    Me.Activate()
                    MsgBox("FLIP解析にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub
                End If
            Else
                d.WaitForExit(10)
            End If
        End While
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Me.Enabled = True
        Me.Activate()

        '地表面加速度波形（ff.24）
        Call FLIP_ANS_WAVE()
        Txt_0602.Text = Format(twav_F.max_wav, "0.000")

        '各標高の最大応答（FLIP_MAX.csv：標高,加速度,速度,相対変位,せん断応力,ひずみ）
        sr = My.Computer.FileSystem.OpenTextFileReader(DYN_PATH & "\FLIP解析\FLIP_MAX.csv", System.Text.Encoding.GetEncoding("UTF-8"))
        ' The first line gives the number of elevation rows, and each following row has six
        ' comma-separated values. The arrays must hold at least that many entries.
        dsou_cnt_F = Val(sr.ReadLine)
        For i = 0 To dsou_cnt_F - 1
            sp = sr.ReadLine.Split(","c)
            mslv_F(i) = Val(sp(0))
            ksokudo_F(i) = Val(sp(1))
            sokudo_F(i) = Val(sp(2))
            sheni_F(i) = Val(sp(3))
            sendan_F(i) = Val(sp(4))
            hizumi_F(i) = Val(sp(5))
        Next
        sr.Close()

        '各要素のせん断応力の時刻歴（FLIP_STRS.csv：要素数,時刻数 と 各時刻の応力）
        sr = My.Computer.FileSystem.OpenTextFileReader(DYN_PATH & "\FLIP解析\FLIP_STRS.csv", System.Text.Encoding.GetEncoding("UTF-8"))
        sp = sr.ReadLine.Split(","c)
        ne = Val(sp(0))
        nt = Val(sp(1))
        ' Each line is one time step holding ne element values, stored as ssendan_F(element,
        ' step).
        For j = 0 To nt - 1
            sp = sr.ReadLine.Split(","c)
            For i = 0 To ne - 1
                ssendan_F(i, j) = Val(sp(i))
            Next
        Next
        sr.Close()

        '帳票（JES00F20.PDT）
        FLIP_SW = True
        Call wave_ans_prn()
        Call fu_spe_prn()
        FLIP_SW = False
        Exit Sub

Err_Renamed:
        If sr IsNot Nothing Then sr.Close()
        If sw IsNot Nothing Then sw.Close()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Me.Enabled = True
        Me.Activate()
        MsgBox("FLIP解析を実行できません。" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    '**********************************************
    ' 解析諸元の変換：FLIP解析 → 等価線形解析
    '**********************************************
    Private Sub Btn_0616_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0616.Click
        Dim i As Integer

        'FLIP解析の土層（標高・単位体積重量・Vs）を地盤条件へ、要素数は層分割厚に換算（基盤は0）
        dcnt.ds = dcnt_F.ds
        For i = 0 To dcnt_F.ds - 1
            dsou(i).hl = dsou_F(i).hl
            dsou(i).ra = dsou_F(i).ra
            dsou(i).rs = dsou_F(i).rs
            dsou(i).vs = dsou_F(i).vs
            ' Converts the FLIP element count into a sublayer thickness. For example, hl 0, next
            ' hl -6 and sb 3 give 2.0. The last layer and any layer with sb 0 get 0.
            If i < dcnt_F.ds - 1 And dsou_F(i).sb > 0 Then
                dsou(i).sb = (dsou_F(i).hl - dsou_F(i + 1).hl) / dsou_F(i).sb
            Else
                dsou(i).sb = 0
            End If
        Next
        detc.wl = detc_F.wl

        '解析方法を等価線形解析（SHAKE互換）へ
        dinf.keisan = 0
        Opt_0101.Checked = True
        Tsb_02.PerformClick()
    End Sub

End Class
