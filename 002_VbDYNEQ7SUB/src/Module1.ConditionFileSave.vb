' Writes the module's condition data to a Shift_JIS text file, one value or one comma-separated
' group per line. savefile writes the basic settings, then the working data set through sv_data,
' ten material tables, then the _F data set with its FLIP rows, and finally the lines of
' FLIP_CAL.dat preceded by their count. Every number passes through sv_num, and sv_arr pads short
' arrays with 0 so that row counts follow the stored counters. shake_in/shake_out and
' flip_in/flip_out move data between the working set and the _S or _F set through dset_copy, and
' only the two *_in routines set DATA_MODE. cal_syuuki sums per-layer 4H/Vs values from the
' working set.
Imports System.Globalization

Partial Module Module1
    '-----------------------------------------------------------------------------------------------
    '　　サブルーチン名　savefile
    '　　処理　　　　　　条件ファイルの書込み（openfile の読込み順と同じ並び、VER.17）
    '　　　　　　　　　　sw = 1 : DYN_PATH の DYN_JKN.<name>（EDT / ORG / CAL の比較用）
    '　　　　　　　　　　sw = 0 : <name>.dyn（条件ファイル）
    '　　　　　　　　　　err    : 0 = 正常、-1 = 書込みエラー
    '-----------------------------------------------------------------------------------------------
    Public Sub savefile(ByVal name As String, ByVal sw As Integer, ByRef err As Integer)
        Dim i As Long, j As Integer
        Dim Wk_data As String
        Dim wr As System.IO.StreamWriter = Nothing

        ' 比較用ファイルは呼出し側が ChDir(DYN_PATH) した後の相対名
        If sw = 1 Then
            ' For name "A", sw = 1 gives "DYN_JKN.A" and sw = 0 gives "A.dyn", both resolved
            ' against the current directory.
            Wk_data = "DYN_JKN." & name
        Else
            Wk_data = name & ".dyn"
        End If

        ' err is cleared before the handler is armed, so a caller that reuses the variable sees 0
        ' after a successful write.
        err = 0
        ' Errors raised inside sv_data, sv_num or the FLIP_CAL.dat read have no handler of their
        ' own, so they propagate up to Save_Error here.
        On Error GoTo Save_Error
        ' The False argument replaces any existing file instead of appending to it.
        wr = My.Computer.FileSystem.OpenTextFileWriter(Wk_data, False, System.Text.Encoding.GetEncoding("shift_jis"))

        wr.WriteLine("17")                                  'VER_NO

        '//基本条件---------------------------------
        wr.WriteLine(dinf.gyoumu)
        wr.WriteLine(sv_num(dinf.keisan))
        wr.WriteLine(sv_num(dinf.fe))
        wr.WriteLine(sv_num(dinf.eki))
        wr.WriteLine(sv_num(dinf.h_eki))
        wr.WriteLine(sv_num(dinf.h_eki_F))
        wr.WriteLine(sv_num(dinf.tn_sw))
        wr.WriteLine(sv_num(dinf.tn_sw_F))
        wr.WriteLine(sv_num(dinf.snd))
        wr.WriteLine(sv_num(dinf.out_wv))
        wr.WriteLine(sv_num(dinf.wv_lev))
        wr.WriteLine(sv_num(dinf.spe))
        wr.WriteLine(sv_num(dinf.sp_bun))
        wr.WriteLine(sv_num(dinf.sp_min))
        wr.WriteLine(sv_num(dinf.sp_max))
        wr.WriteLine(sv_num(dinf.sp_gst))
        wr.WriteLine(sv_num(dinf.nka))
        wr.WriteLine(sv_num(dinf.nse))
        wr.WriteLine(sv_num(dinf.wv_lev_F))
        wr.WriteLine(sv_num(dinf.Marume))
        wr.WriteLine(sv_num(dinf.keta))
        wr.WriteLine(sv_num(dinf.kijyun))
        wr.WriteLine(sv_num(dinf.smac_b2))
        wr.WriteLine(sv_num(dinf.out_wv_type))
        wr.WriteLine(sv_num(dinf.gyaku))
        wr.WriteLine(sv_num(dinf.kaiseki))

        '//構造物条件～地震波形条件（作業中のデータ＝等価線形のデータ）
        Call sv_data(wr, dfil, dcnt, dsou, d_tb, d_tu, detc, deki, dwav)

        '//材料特性
        For j = 0 To 9
            ' The table title is written inside double quotes.
            wr.WriteLine("""" & doms(j).title & """")
            ' The row count comes before its rows. A table with ms = 0 writes only its title and
            ' count, and all ten tables are always written.
            wr.WriteLine(sv_num(doms(j).ms))
            For i = 0 To doms(j).ms - 1
                wr.WriteLine(sv_num(doms(j).hz(i)) & "," & sv_num(doms(j).st(i)) & "," & sv_num(doms(j).gt(i)))
            Next i
        Next j

        '//FLIP解析のデータ
        Call sv_data(wr, dfil_F, dcnt_F, dsou_F, d_tb_F, d_tu_F, detc_F, deki_F, dwav_F)
        ' The three FLIP_WAVE values share one line.
        wr.WriteLine(sv_num(FLIP_WAVE(0)) & "," & sv_num(FLIP_WAVE(1)) & "," & sv_num(FLIP_WAVE(2)))
        wr.WriteLine("""" & flip.file_name & """")
        ' One row of seven values is written per layer of dcnt_F.ds. sv_arr makes a missing array,
        ' or one shorter than ds, write 0. For example, if pra3 holds 3 values and ds = 5, rows 4
        ' and 5 carry 0 in the third column.
        For i = 0 To dcnt_F.ds - 1
            wr.WriteLine(sv_num(sv_arr(flip.pra1, i)) & "," & sv_num(sv_arr(flip.pra2, i)) & "," & sv_num(sv_arr(flip.pra3, i)) & "," &
                         sv_num(sv_arr(flip.pra4, i)) & "," & sv_num(sv_arr(flip.pra5, i)) & "," & sv_num(sv_arr(flip.pra6, i)) & "," &
                         sv_num(sv_arr(flip.pra7, i)))
        Next i

        ' openfile が書き出す FLIP_CAL.dat をそのまま行数付きで格納する
        Dim cal_dat() As String = New String() {}
        ' When the file is absent, cal_dat stays empty, so a count of 0 is written and no lines
        ' follow.
        If System.IO.File.Exists(DYN_PATH & "\FLIP解析\FLIP_CAL.dat") Then
            cal_dat = System.IO.File.ReadAllLines(DYN_PATH & "\FLIP解析\FLIP_CAL.dat", System.Text.Encoding.GetEncoding("shift_jis"))
        End If
        ' The count marks where the copied lines end, because their content is written unchanged.
        wr.WriteLine(sv_num(cal_dat.Length))
        For i = 0 To cal_dat.Length - 1
            wr.WriteLine(cal_dat(i))
        Next i

        wr.Close()
        ' Exit Sub keeps a successful run from falling into Save_Error.
        Exit Sub

Save_Error:
        ' On failure the output file keeps whatever was written before the error. The writer is
        ' closed only if OpenTextFileWriter succeeded.
        err = -1
        If wr IsNot Nothing Then wr.Close()
        MsgBox("条件ﾌｧｲﾙが書込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
    End Sub

    ' 構造物条件から地震波形までの一組（openfile の _S / _F の読込みと同じ並び）
    Private Sub sv_data(ByVal wr As System.IO.StreamWriter, ByVal fil As dyn_fil, ByVal cnt As dyn_cnt, ByVal sou() As dyn_sou,
                        ByVal tb() As dyn_tub, ByVal tu() As dyn_tub, ByVal etc As dyn_etc, ByVal eki() As dyn_eki, ByVal wav As dyn_wav)
        Dim i As Long

        ' Each fixed-size array is written as exactly six values (five for para2 and para3), so
        ' those arrays need at least that many elements.
        wr.WriteLine(sv_num(fil.tp) & "," & sv_num(fil.tp2))
        wr.WriteLine(sv_num(fil.hl(0)) & "," & sv_num(fil.hl(1)) & "," & sv_num(fil.hl(2)) & "," & sv_num(fil.hl(3)) & "," & sv_num(fil.hl(4)) & "," & sv_num(fil.hl(5)))
        wr.WriteLine(sv_num(fil.tgb(0)) & "," & sv_num(fil.tgb(1)) & "," & sv_num(fil.tgb(2)) & "," & sv_num(fil.tgb(3)) & "," & sv_num(fil.tgb(4)) & "," & sv_num(fil.tgb(5)))
        wr.WriteLine(sv_num(fil.tgu(0)) & "," & sv_num(fil.tgu(1)) & "," & sv_num(fil.tgu(2)) & "," & sv_num(fil.tgu(3)) & "," & sv_num(fil.tgu(4)) & "," & sv_num(fil.tgu(5)))
        wr.WriteLine(sv_num(fil.mg(0)) & "," & sv_num(fil.mg(1)) & "," & sv_num(fil.mg(2)) & "," & sv_num(fil.mg(3)) & "," & sv_num(fil.mg(4)) & "," & sv_num(fil.mg(5)))
        wr.WriteLine(sv_num(fil.ktg(0)) & "," & sv_num(fil.ktg(1)) & "," & sv_num(fil.ktg(2)) & "," & sv_num(fil.ktg(3)) & "," & sv_num(fil.ktg(4)) & "," & sv_num(fil.ktg(5)))
        wr.WriteLine(sv_num(fil.mg2))
        wr.WriteLine(sv_num(fil.mm))
        wr.WriteLine(sv_num(fil.para1(0)) & "," & sv_num(fil.para1(1)) & "," & sv_num(fil.para1(2)) & "," & sv_num(fil.para1(3)) & "," & sv_num(fil.para1(4)) & "," & sv_num(fil.para1(5)))
        wr.WriteLine(sv_num(fil.para2(0)) & "," & sv_num(fil.para2(1)) & "," & sv_num(fil.para2(2)) & "," & sv_num(fil.para2(3)) & "," & sv_num(fil.para2(4)))
        wr.WriteLine(sv_num(fil.para3(0)) & "," & sv_num(fil.para3(1)) & "," & sv_num(fil.para3(2)) & "," & sv_num(fil.para3(3)) & "," & sv_num(fil.para3(4)))
        wr.WriteLine(sv_num(fil.tg_sw))
        wr.WriteLine(sv_num(fil.sbs))
        wr.WriteLine(sv_num(fil.sbg))
        wr.WriteLine(sv_num(fil.khg))
        wr.WriteLine(sv_num(fil.sbs_sw))
        wr.WriteLine(sv_num(fil.sbs1))
        wr.WriteLine(sv_num(fil.sbs2))
        wr.WriteLine(sv_num(fil.jb_kc))
        wr.WriteLine(sv_num(fil.jb_ks))
        wr.WriteLine(sv_num(fil.jb_kt))
        wr.WriteLine(sv_num(fil.ddm_sw))

        ' These counters size the tables that follow. They are ds rows of sou, tb_ds and tu_ds
        ' rows of tb and tu, ns rows of eki after the etc values, and ws wave values.
        wr.WriteLine(sv_num(cnt.ds))
        wr.WriteLine(sv_num(cnt.ns))
        wr.WriteLine(sv_num(cnt.ms))
        wr.WriteLine(sv_num(cnt.gs))
        wr.WriteLine(sv_num(cnt.ws))
        wr.WriteLine(sv_num(cnt.mms))
        wr.WriteLine(sv_num(cnt.ggs))
        wr.WriteLine(sv_num(cnt.tb_ds))
        wr.WriteLine(sv_num(cnt.tu_ds))

        ' Each layer is written as ten separate lines, not as one comma row. sou must hold at
        ' least cnt.ds elements, or the index error ends the save through Save_Error.
        For i = 0 To cnt.ds - 1
            wr.WriteLine(sv_num(sou(i).hl))
            wr.WriteLine(sv_num(sou(i).ra))
            wr.WriteLine(sv_num(sou(i).rs))
            wr.WriteLine(sv_num(sou(i).vs))
            wr.WriteLine(sv_num(sou(i).mv))
            wr.WriteLine(sv_num(sou(i).gs))
            wr.WriteLine(sv_num(sou(i).ar))
            wr.WriteLine(sv_num(sou(i).bt))
            wr.WriteLine(sv_num(sou(i).kk))
            wr.WriteLine(sv_num(sou(i).sb))
        Next i
        For i = 0 To cnt.tb_ds - 1
            wr.WriteLine(sv_num(tb(i).hl))
            wr.WriteLine(sv_num(tb(i).vs))
        Next i
        For i = 0 To cnt.tu_ds - 1
            wr.WriteLine(sv_num(tu(i).hl))
            wr.WriteLine(sv_num(tu(i).vs))
        Next i

        wr.WriteLine(sv_num(etc.wl))
        wr.WriteLine(sv_num(etc.jk))
        wr.WriteLine(sv_num(etc.kiban))
        wr.WriteLine(sv_num(etc.gensui))
        wr.WriteLine(sv_num(etc.tihyou))
        wr.WriteLine(sv_num(etc.tsw))
        wr.WriteLine(sv_num(etc.hosei_jatu))
        ' The eki entries are indexed directly, unlike the wave data, so the array must hold at
        ' least cnt.ns elements.
        For i = 0 To cnt.ns - 1
            wr.WriteLine(sv_num(eki(i).snd))
            wr.WriteLine(sv_num(eki(i).nti))
            wr.WriteLine(sv_num(eki(i).sg))
            wr.WriteLine(sv_num(eki(i).ip))
            wr.WriteLine(sv_num(eki(i).esw))
        Next i

        wr.WriteLine("""" & wav.title & """")
        wr.WriteLine(sv_num(wav.tim))
        wr.WriteLine(sv_num(wav.nha))
        wr.WriteLine(sv_num(wav.max))
        wr.WriteLine(sv_num(wav.max_sw))
        wr.WriteLine(sv_num(wav.max_wav))
        wr.WriteLine(sv_num(wav.max_tim))
        ' The wave values go through sv_arr, so a dat array shorter than ws is padded with 0
        ' instead of failing.
        For i = 0 To cnt.ws - 1
            wr.WriteLine(sv_num(sv_arr(wav.dat, i)))
        Next i
    End Sub

    ' Val で読み戻せる書式（小数点は "."、15桁：読み戻して再度書いても同じ文字列になる）
    Private Function sv_num(ByVal v As Double) As String
        ' "G15" keeps at most 15 significant digits. For example, 1/3 is written as
        ' 0.333333333333333, and very small values use exponent form such as 1E-20. The invariant
        ' culture keeps the output the same under any regional setting.
        Return v.ToString("G15", CultureInfo.InvariantCulture)
    End Function

    ' 件数より短い配列の残りは 0 として書く
    Private Function sv_arr(ByVal a() As Double, ByVal i As Long) As Double
        ' A Nothing array or an index past UBound gives 0. For example, an array with UBound 2 and
        ' i = 3 returns 0.
        If a Is Nothing OrElse i > UBound(a) Then Return 0
        Return a(i)
    End Function

    '-----------------------------------------------------------------------------------------------
    '　　データセットの入替え
    '　　作業中のデータ（dfil, dcnt, dsou …）と等価線形のデータ（_S）、FLIP解析のデータ（_F）
    '　　DATA_MODE : 作業中のデータが等価線形のデータのとき True
    '-----------------------------------------------------------------------------------------------
    Public Sub shake_out()
        ' shake_out stores the working set into the _S set and leaves DATA_MODE unchanged.
        Call dset_copy(dcnt, dfil, detc, dwav, twav, dafs, dsou, d_tb, d_tu, deki,
                       dcnt_S, dfil_S, detc_S, dwav_S, twav_S, dafs_S, dsou_S, d_tb_S, d_tu_S, deki_S)
    End Sub

    Public Sub shake_in()
        ' Loading the _S set into the working set also marks DATA_MODE as True, so later code can
        ' tell which set is active.
        Call dset_copy(dcnt_S, dfil_S, detc_S, dwav_S, twav_S, dafs_S, dsou_S, d_tb_S, d_tu_S, deki_S,
                       dcnt, dfil, detc, dwav, twav, dafs, dsou, d_tb, d_tu, deki)
        DATA_MODE = True
    End Sub

    Public Sub flip_in()
        ' flip_in loads the _F set and sets DATA_MODE to False. flip_out, below, saves without
        ' touching the flag.
        Call dset_copy(dcnt_F, dfil_F, detc_F, dwav_F, twav_F, dafs_F, dsou_F, d_tb_F, d_tu_F, deki_F,
                       dcnt, dfil, detc, dwav, twav, dafs, dsou, d_tb, d_tu, deki)
        DATA_MODE = False
    End Sub

    Public Sub flip_out()
        Call dset_copy(dcnt, dfil, detc, dwav, twav, dafs, dsou, d_tb, d_tu, deki,
                       dcnt_F, dfil_F, detc_F, dwav_F, twav_F, dafs_F, dsou_F, d_tb_F, d_tu_F, deki_F)
    End Sub

    ' 構造体の代入は openfile と同じ（配列は参照の代入）、表は要素ごとに写す
    Private Sub dset_copy(ByVal cnt As dyn_cnt, ByVal fil As dyn_fil, ByVal etc As dyn_etc, ByVal wav As dyn_wav, ByVal twv As tyn_wav,
                          ByVal afs As dyn_afs, ByVal sou() As dyn_sou, ByVal tb() As dyn_tub, ByVal tu() As dyn_tub, ByVal eki() As dyn_eki,
                          ByRef cnt2 As dyn_cnt, ByRef fil2 As dyn_fil, ByRef etc2 As dyn_etc, ByRef wav2 As dyn_wav, ByRef twv2 As tyn_wav,
                          ByRef afs2 As dyn_afs, ByVal sou2() As dyn_sou, ByVal tb2() As dyn_tub, ByVal tu2() As dyn_tub, ByVal eki2() As dyn_eki)
        ' The ByRef targets receive copies of these structures. The array parameters are passed
        ' ByVal, but their elements are overwritten in place, so the caller's destination arrays
        ' change.
        cnt2 = cnt
        fil2 = fil
        etc2 = etc
        wav2 = wav
        twv2 = twv
        afs2 = afs
        ' Exactly D_DTS + 1 elements are copied from each table regardless of the counters, so
        ' both source and destination arrays must hold at least that many elements, or Array.Copy
        ' throws.
        Array.Copy(sou, sou2, D_DTS + 1)
        Array.Copy(tb, tb2, D_DTS + 1)
        Array.Copy(tu, tu2, D_DTS + 1)
        Array.Copy(eki, eki2, D_DTS + 1)
    End Sub

    '-----------------------------------------------------------------------------------------------
    '　　固有周期 Tb (md = 0) / Tu (md <> 0)　各層の 4H/Vs（0.001 に丸め）の和
    '-----------------------------------------------------------------------------------------------
    Public Function cal_syuuki(ByVal md As Integer) As Double
        Dim i As Integer
        Dim ans As Double

        ' Any runtime error in the loop, such as an index past the end of d_tb or d_tu, or an
        ' error inside funMarume, returns 0 rather than a partial sum.
        On Error GoTo L0

        ans = 0
        ' md = 0 sums the Tb layers and any other value sums the Tu layers. For example, layers H
        ' = 10, Vs = 200 and H = 6, Vs = 120 contribute 0.2 and 0.2 before rounding.
        If md = 0 Then
            For i = 0 To dcnt.tb_ds - 1
                ans = ans + funMarume(4 * d_tb(i).hl / d_tb(i).vs, 0.001, 0)
            Next
        Else
            For i = 0 To dcnt.tu_ds - 1
                ans = ans + funMarume(4 * d_tu(i).hl / d_tu(i).vs, 0.001, 0)
            Next
        End If

        ' With zero layers the loop does not run and the result is 0.
        Return (ans)

L0:
        Return (0)
    End Function
End Module
