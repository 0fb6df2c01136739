' Writes a Shift_JIS report description file, JES00040.PDT or JES00F40.PDT when Form1.FLIP_SW is
' True, made of "$"-prefixed form and marker lines and numbered "NN  value" rows. As it goes, it
' stores the resulting coefficient in dfil.snd, plus dfil.snd1 and dfil.snd2 for dfil.tp = 4. When
' dinf.kijyun is 0 and dfil.tp is 6 or 12, a short spectrum-based report is built from dacs and
' dfil, and the sub closes the file and leaves early. Otherwise it writes, in order, a filter
' section, optional layer-period tables, the filtered wave and spectrum sections, a duration
' correction and a coefficient section, chosen by dfil.tp when dinf.kijyun is 0 and by dfil.tp2
' otherwise. A runtime error after the handler is armed shows a message box and closes the writer,
' and nothing is rethrown.
Option Strict Off
Option Explicit On


Partial Module Module1

    '***********************************************************************************************
    '　【照査用震度】
    '***********************************************************************************************
    Public Sub sek_kh_prn()
        ' fp stays Nothing until one of the two opens below succeeds; the error handler checks for
        ' that before closing.
        Dim fp As System.IO.StreamWriter
        'データファイルオープン
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' i is only the index of the spectrum search loop; x holds the regression value printed as
        ' row 10 of the filter block, or row 05 for dfil.tp = 0.
        Dim i As Integer
        Dim wk As String
        Dim x As Double
        '------------------- 変更 08/09/11 -----------------------------
        Dim t1 As Double, t2 As Double
        Dim k0 As Double, k1 As Double
        ' t1_buf and t2_buf hold the sorted period search range. They stay 0 when dfil.sbs_sw is
        ' not 1, but in that case they are never printed.
        Dim t1_buf As Double
        Dim t2_buf As Double
        '--------------------------------------------------------------

        On Error GoTo ErrorHandle
        ' Form1.FLIP_SW picks the output file name and title here, and further down it picks which
        ' of each pair of .PZK references is written.
        If Form1.FLIP_SW = False Then
            ' Passing False as the append argument overwrites any existing file. Shift_JIS is used
            ' because the rows contain Japanese text.
            fp = My.Computer.FileSystem.OpenTextFileWriter("JES00040.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
            fp.WriteLine("照査用設計震度")
        Else
            fp = My.Computer.FileSystem.OpenTextFileWriter("JES00F40.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
            fp.WriteLine("(FLIP解析) 照査用設計震度")
        End If

        ' The header line is built from three dinf.dt entries and three dinf.tm entries, each
        ' passed through moji with width argument 4, then eight spaces and dinf.df.
        wk = moji(4, Format(dinf.dt(0), "")) & moji(4, Format(dinf.dt(1), "")) & moji(4, Format(dinf.dt(2), "")) & moji(4, Format(dinf.tm(0), "")) & moji(4, Format(dinf.tm(1), "")) & moji(4, Format(dinf.tm(2), "")) & Space(8) & dinf.df
        fp.WriteLine(wk)
        fp.WriteLine("$M0 照査用設計震度")
        fp.WriteLine("$0  V2_GYO01.PFM")
        ' And binds tighter than Or in VB, so this reads as (kijyun = 0 And tp = 6) Or (kijyun = 0
        ' And tp = 12). Both cases take this branch, which ends with Exit Sub and never reaches
        ' the filter sections.
        If (dinf.kijyun = 0) And (dfil.tp = 6) Or (dinf.kijyun = 0) And (dfil.tp = 12) Then
            'KHデータの固有周期を目標スペクトルデータと揃える
            Dim sbs_bak As Double = dfil.sbs
            ' dfil.sbs and dfil.sb_gal are saved because the search below overwrites them, so that
            ' rows 03 and 04 show the picked values; they are put back before the branch exits. If
            ' an error jumps to ErrorHandle in between, that put-back is skipped and the searched
            ' values remain.
            Dim sb_gal_bak As Double = dfil.sb_gal
            If dfil.sbs_sw = 1 Then
                Dim max As Double = 0
                ' The range ends may be entered in either order and are sorted so that t1_buf is
                ' the lower bound. Example: sbs1 = 1.2 and sbs2 = 0.3 give t1_buf = 0.3 and t2_buf
                ' = 1.2.
                If dfil.sbs1 <= dfil.sbs2 Then
                    t1_buf = dfil.sbs1
                    t2_buf = dfil.sbs2
                Else
                    t1_buf = dfil.sbs2
                    t2_buf = dfil.sbs1
                End If
                ' Scans dacs.pit from 0 to dacs.cnt - 1 for periods inside the inclusive range and
                ' keeps the entry with the largest dat3, writing its period to dfil.sbs and its
                ' value to dfil.sb_gal. The strict < keeps the first of equal maxima. Because max
                ' starts at 0, when no entry lies in range or none is positive, the stored values
                ' stay unchanged. Example: pit 0.2, 0.5, 0.8 with dat3 300, 450, 450 and range
                ' 0.3–1.0 picks 0.5 and 450.
                For i = 0 To dacs.cnt - 1
                    If dacs.pit(i) <= t2_buf And dacs.pit(i) >= t1_buf Then
                        If max < dacs.dat3(i) Then
                            max = dacs.dat3(i)
                            dfil.sbs = dacs.pit(i)
                            dfil.sb_gal = max
                        End If
                    End If
                Next i
            End If

            ' dfil.tp 6 and 12 differ only in the headings, the row 02 value (dfil.sbg versus
            ' dfil.khg) and the labels on rows 05 and 06 and on the final row 05.
            If dfil.tp = 6 Then
                fp.WriteLine("$M1 1/β地点の加速度応答スペクトル")
            Else
                fp.WriteLine("$M1 加速度応答スペクトル")
            End If
            fp.WriteLine("$0  V2_GYO01.PFM")

            If Form1.FLIP_SW = False Then
                fp.WriteLine("$0                  OT_SPE3.PZK")
            Else
                fp.WriteLine("$0                  OT_SPE3F.PZK")
            End If
            fp.WriteLine("$0  OT_SPE3.PFM")

            '---------------- 変更 2010/03/05 -------------------------------------------------
            If (Form1.FLIP_SW = False) Then
                ' Row 01 of the spectrum form: when FLIP_SW is False it is dinf.wv_lev if
                ' dinf.out_wv = 1, otherwise dsou(0).hl labelled as the ground surface. When
                ' FLIP_SW is True it is always dinf.wv_lev_F.
                If (dinf.out_wv = 1) Then
                    fp.WriteLine("01  " & Format(dinf.wv_lev, "0.000") & "(m)")
                Else
                    fp.WriteLine("01  " & "地表面(" & Format(dsou(0).hl, "0.000") & "m)")
                End If
            Else
                fp.WriteLine("01  " & Format(dinf.wv_lev_F, "0.000") & "(m)")
            End If
            '----------------------------------------------------------------------------------

            If dfil.tp = 6 Then
                fp.WriteLine("02  " & Format(dfil.sbg, "0.000"))
                fp.WriteLine("05  1/β地点の標高")
                fp.WriteLine("06  桟橋の固有周期")
            Else
                fp.WriteLine("02  " & Format(dfil.khg, "0.000"))
                fp.WriteLine("05  出力波形の標高")
                fp.WriteLine("06  胸壁の固有周期")
            End If
            fp.WriteLine("03  " & Format(dfil.sbs, "0.000") & "(s)")
            fp.WriteLine("04  " & Format(dfil.sb_gal, "0.000") & "(gal)")
            ' The range note is added only when the search above ran, so t1_buf and t2_buf are
            ' never printed at their default 0.
            If dfil.sbs_sw = 1 Then
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("00    ※固有周期は " & Format(t1_buf, "0.000") & "～" & Format(t2_buf, "0.000") & "(s)の範囲より選定")
            End If
            fp.WriteLine("$0  V2_GYO01.PFM")
            fp.WriteLine("$M1 照査用震度の特性値")
            fp.WriteLine("$0  V2_GYO01.PFM")
            ' dfil.snd is taken from the searched dfil.sb_gal before the saved values are put
            ' back, so the coefficient reflects the picked peak. Example: sb_gal = 490 gives snd =
            ' 0.5. snd1 and snd2 are zeroed because only the dfil.tp = 4 path gives them values.
            dfil.snd = dfil.sb_gal / 980
            dfil.snd1 = 0
            dfil.snd2 = 0

            fp.WriteLine("$0  KH_6.PFM")
            fp.WriteLine("01  " & Format(dfil.sb_gal, "0.000"))
            fp.WriteLine("02  " & Format(dfil.sb_gal / 980, "0.00000"))
            ' A dinf.keta of 1, 2 or 3 sets the digit count passed to Marume.funMarume2 and the
            ' format of row 04; any other value writes no row 04. The same three-way pattern
            ' repeats in every coefficient block below.
            If dinf.keta = 1 Then
                Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                fp.WriteLine("04  " & Format(tmp, "0.0"))
            End If
            If dinf.keta = 2 Then
                Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                fp.WriteLine("04  " & Format(tmp, "0.00"))
            End If
            If dinf.keta = 3 Then
                Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                fp.WriteLine("04  " & Format(tmp, "0.000"))
            End If
            If dfil.tp = 6 Then
                fp.WriteLine("05  桟橋")
            End If
            If dfil.tp = 12 Then
                fp.WriteLine("05  胸壁")
            End If
            ' The writer is closed here because Exit Sub skips the Close at the end of the sub.
            fp.Close()

            '表紙への表示データをもどす。
            dfil.sbs = sbs_bak
            dfil.sb_gal = sb_gal_bak
            Exit Sub
        End If
        ' Filter path, reached by every dinf.kijyun and dfil.tp combination except the spectrum
        ' case above.
        fp.WriteLine("$M1 フィルター処理")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("00  周波数特性を勘案したフィルター")
        ' Only dinf.kijyun = 0 with dfil.tp = 0 references FILTER_B or FILTER_F. Every other
        ' combination references FILTER or FILTERF, with the F names used when FLIP_SW is True.
        If Form1.FLIP_SW = False Then
            If dinf.kijyun = 0 Then
                If dfil.tp = 0 Then     ' 08/02/28
                    fp.WriteLine("$0                  FILTER_B.PZK")
                Else
                    fp.WriteLine("$0                  FILTER.PZK")
                End If
            Else
                fp.WriteLine("$0                  FILTER.PZK")
            End If
        Else
            If dinf.kijyun = 0 Then
                If dfil.tp = 0 Then     ' 08/02/28
                    fp.WriteLine("$0                  FILTER_F.PZK")
                Else
                    fp.WriteLine("$0                  FILTERF.PZK")
                End If
            Else
                fp.WriteLine("$0                  FILTERF.PZK")
            End If
        End If

        '--------------------------- 08/09/11 -----------------------------------------

        Dim d_ii As Integer

        ' With dfil.tg_sw = 1, t1 and t2 come from cal_syuuki(0) and cal_syuuki(1) and replace the
        ' dfil.tgb and tgu inputs in the regressions below. The tables are skipped for dfil.tp = 0
        ' (dfil.tp2 = 0 on the other branch) because the tp 0 filter does not use t1 or t2.
        If dinf.kijyun = 0 Then
            If dfil.tg_sw = 1 And dfil.tp <> 0 Then
                t1 = cal_syuuki(0)
                t2 = cal_syuuki(1)
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("00  背後地盤の固有周期(Tb)")
                fp.WriteLine("$0  FILL_Tb0.PFM")
                ' One row group is written per layer, from d_tb(0) to d_tb(dcnt.tb_ds - 1); a
                ' count of 0 prints only the header and the total. Row 03 is 4 × hl / vs rounded
                ' by Module2.funMarume with step 0.001. Example: hl = 10 and vs = 200 give 0.200.
                For d_ii = 0 To dcnt.tb_ds - 1
                    fp.WriteLine("$0  FILL_Tb1.PFM")
                    fp.WriteLine("00  " & Format(d_ii + 1, "0 "))            '層No
                    fp.WriteLine("01  " & Format(d_tb(d_ii).hl, "0.000 "))      '層厚
                    fp.WriteLine("02  " & Format(d_tb(d_ii).vs, "0.000 "))      'Vs
                    ' A vs below 0.0009 prints 0.000 instead of dividing, so a zero or tiny vs
                    ' cannot produce an infinite or huge per-layer value.
                    If (d_tb(d_ii).vs < 0.0009) Then
                        fp.WriteLine("03  0.000 ")
                    Else
                        fp.WriteLine("03  " & Format(Module2.funMarume(4 * d_tb(d_ii).hl / d_tb(d_ii).vs, 0.001, 0), "0.000 "))
                    End If
                Next
                fp.WriteLine("$0  FILL_Tb2.PFM")
                ' The value after the table is t1 as returned by cal_syuuki; it is not computed
                ' from the rows printed above.
                fp.WriteLine("00  " & Format(t1, "0.000 "))
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("$0  V2_GYO01.PFM")
                ' The Tu heading wording depends on dfil.tp: 1 or 4 get the caisson wording, and
                ' other values get the seabed wording.
                If dfil.tp = 1 Or dfil.tp = 4 Then
                    fp.WriteLine("00  ｹｰｿﾝ下地盤の固有周期(Tu)")
                Else
                    fp.WriteLine("00  海底面下地盤の固有周期(Tu)")
                End If
                fp.WriteLine("$0  FILL_Tb0.PFM")
                ' Same per-layer rows as the Tb table, for d_tu(0) to d_tu(dcnt.tu_ds - 1), with
                ' the same guard for vs below 0.0009.
                For d_ii = 0 To dcnt.tu_ds - 1
                    fp.WriteLine("$0  FILL_Tb1.PFM")
                    fp.WriteLine("00  " & Format(d_ii + 1, "0 "))            '層No
                    fp.WriteLine("01  " & Format(d_tu(d_ii).hl, "0.000 "))      '層厚
                    fp.WriteLine("02  " & Format(d_tu(d_ii).vs, "0.000 "))      'Vs
                    If (d_tu(d_ii).vs < 0.0009) Then
                        fp.WriteLine("03  0.000 ")
                    Else
                        fp.WriteLine("03  " & Format(Module2.funMarume(4 * d_tu(d_ii).hl / d_tu(d_ii).vs, 0.001, 0), "0.000 "))
                    End If
                Next
                fp.WriteLine("$0  FILL_Tb2.PFM")
                fp.WriteLine("00  " & Format(t2, "0.000 "))
                fp.WriteLine("$0  V2_GYO01.PFM")
            End If
        Else
            ' Mirrors the block above for a dinf.kijyun other than 0, keyed on dfil.tp2; here the
            ' Tu heading always uses the caisson wording.
            If dfil.tg_sw = 1 And dfil.tp2 <> 0 Then
                t1 = cal_syuuki(0)
                t2 = cal_syuuki(1)
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("00  背後地盤の固有周期(Tb)")
                fp.WriteLine("$0  FILL_Tb0.PFM")
                For d_ii = 0 To dcnt.tb_ds - 1
                    fp.WriteLine("$0  FILL_Tb1.PFM")
                    fp.WriteLine("00  " & Format(d_ii + 1, "0 "))            '層No
                    fp.WriteLine("01  " & Format(d_tb(d_ii).hl, "0.000 "))      '層厚
                    fp.WriteLine("02  " & Format(d_tb(d_ii).vs, "0.000 "))      'Vs
                    If (d_tb(d_ii).vs < 0.0009) Then
                        fp.WriteLine("03  0.000 ")
                    Else
                        fp.WriteLine("03  " & Format(Module2.funMarume(4 * d_tb(d_ii).hl / d_tb(d_ii).vs, 0.001, 0), "0.000 "))
                    End If
                Next
                fp.WriteLine("$0  FILL_Tb2.PFM")
                fp.WriteLine("00  " & Format(t1, "0.000 "))
                fp.WriteLine("$0  V2_GYO01.PFM")

                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("00  ｹｰｿﾝ下地盤の固有周期(Tu)")
                fp.WriteLine("$0  FILL_Tb0.PFM")
                For d_ii = 0 To dcnt.tu_ds - 1
                    fp.WriteLine("$0  FILL_Tb1.PFM")
                    fp.WriteLine("00  " & Format(d_ii + 1, "0 "))            '層No
                    fp.WriteLine("01  " & Format(d_tu(d_ii).hl, "0.000 "))      '層厚
                    fp.WriteLine("02  " & Format(d_tu(d_ii).vs, "0.000 "))      'Vs
                    If (d_tu(d_ii).vs < 0.0009) Then
                        fp.WriteLine("03  0.000 ")
                    Else
                        fp.WriteLine("03  " & Format(Module2.funMarume(4 * d_tu(d_ii).hl / d_tu(d_ii).vs, 0.001, 0), "0.000 "))
                    End If
                Next
                fp.WriteLine("$0  FILL_Tb2.PFM")
                fp.WriteLine("00  " & Format(t2, "0.000 "))
                fp.WriteLine("$0  V2_GYO01.PFM")
            End If
        End If

        '------------------------------------------------------------------------------

        If dinf.kijyun = 0 Then
            ' Each case writes its regression value x as row 10, beside constants printed as
            ' literal rows 00–03 and 07–09. A change to a formula coefficient must therefore be
            ' repeated in the matching literal row. With dfil.tg_sw = 0, the dfil.tgb and tgu
            ' entries at the case's index are used; otherwise t1 and t2 are used. dfil.tp values
            ' without a case, such as 5 or 10, write no filter parameters.
            Select Case dfil.tp
                Case 1, 4
                    fp.WriteLine("$0  FILTER.PFM")
                    If dfil.tg_sw = 0 Then
                        ' Uses index 1 of dfil.hl, tgb and tgu. Example: hl = 15, tgb = 0.8 and
                        ' tgu = 0.4 give x = 1.05 − 0.88 + 0.96 − 0.23 = 0.900.
                        x = 1.05 * (dfil.hl(1)) / 15 - 0.88 * (dfil.tgb(1)) / 0.8 + 0.96 * (dfil.tgu(1)) / 0.4 - 0.23
                    Else
                        x = 1.05 * (dfil.hl(1)) / 15 - 0.88 * t1 / 0.8 + 0.96 * t2 / 0.4 - 0.23
                    End If
                    fp.WriteLine("00  1.050")
                    fp.WriteLine("01  -0.880")
                    fp.WriteLine("02  +0.960")
                    fp.WriteLine("03  -0.230")
                    fp.WriteLine("04  " & Format(dfil.hl(1), "0.000"))
                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(1), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(1), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000")) '08/09/11
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If
                    fp.WriteLine("07  15.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    ' Rows 11 and 12 are linear in dfil.hl(1). With hl = 15 they are 0.680 and
                    ' 1.040. When dfil.tp = 1 and dfil.ddm_sw = 1, the slope of row 12 doubles to
                    ' 0.08 and it becomes 1.640.
                    fp.WriteLine("11  " & Format(0.04 * dfil.hl(1) + 0.08, "0.000"))
                    If dfil.tp = 1 And dfil.ddm_sw = 1 Then
                        fp.WriteLine("12  " & Format(0.08 * dfil.hl(1) + 0.44, "0.000"))
                    Else
                        fp.WriteLine("12  " & Format(0.04 * dfil.hl(1) + 0.44, "0.000"))
                    End If
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
                Case 2
                    fp.WriteLine("$0  FILTER.PFM")

                    '--------- 08/09/11 ---------------------------------------------------
                    If dfil.tg_sw = 0 Then
                        ' Cases 2, 3 and 9 use index 0 and differ only in the leading coefficient
                        ' and final constant: 2.25 and −0.96, 2.25 and −0.76, and 2.4 and −0.97.
                        ' Example for case 2 with hl = 15, tgb = 0.8 and tgu = 0.4: 2.25 − 0.88 +
                        ' 0.96 − 0.96 = 1.370.
                        x = 2.25 * (dfil.hl(0)) / 15 - 0.88 * (dfil.tgb(0)) / 0.8 + 0.96 * (dfil.tgu(0)) / 0.4 - 0.96
                    Else
                        x = 2.25 * (dfil.hl(0)) / 15 - 0.88 * t1 / 0.8 + 0.96 * t2 / 0.4 - 0.96
                    End If
                    '------------------------------------------------------------------------------------

                    fp.WriteLine("00  2.250")
                    fp.WriteLine("01  -0.880")
                    fp.WriteLine("02  +0.960")
                    fp.WriteLine("03  -0.960")
                    fp.WriteLine("04  " & Format(dfil.hl(0), "0.000"))
                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(0), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(0), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000")) '08/09/11
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If
                    fp.WriteLine("07  15.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    ' For case 2, hl(0) = 15 gives row 11 = 1.020 and row 12 = 1.560.
                    fp.WriteLine("11  " & Format(0.12 * dfil.hl(0) - 0.78, "0.000"))
                    fp.WriteLine("12  " & Format(0.12 * dfil.hl(0) - 0.24, "0.000"))
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
                Case 3
                    fp.WriteLine("$0  FILTER.PFM")
                    If dfil.tg_sw = 0 Then
                        x = 2.25 * (dfil.hl(0)) / 15 - 0.88 * (dfil.tgb(0)) / 0.8 + 0.96 * (dfil.tgu(0)) / 0.4 - 0.76
                    Else
                        x = 2.25 * (dfil.hl(0)) / 15 - 0.88 * t1 / 0.8 + 0.96 * t2 / 0.4 - 0.76
                    End If
                    fp.WriteLine("00  2.250")
                    fp.WriteLine("01  -0.880")
                    fp.WriteLine("02  +0.960")
                    fp.WriteLine("03  -0.760")
                    fp.WriteLine("04  " & Format(dfil.hl(0), "0.000"))
                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(0), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(0), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000"))
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If
                    fp.WriteLine("07  15.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    fp.WriteLine("11  " & Format(0.12 * dfil.hl(0) - 0.78, "0.000"))
                    ' Case 3 shares row 11 with case 2, but its row 12 offset is −0.04, which
                    ' gives 1.760 at hl(0) = 15.
                    fp.WriteLine("12  " & Format(0.12 * dfil.hl(0) - 0.04, "0.000"))
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
                Case 9
                    fp.WriteLine("$0  FILTER.PFM")

                    '------ 08/09/11 -------------------------------------
                    If dfil.tg_sw = 0 Then
                        x = 2.4 * (dfil.hl(0)) / 15 - 0.88 * (dfil.tgb(0)) / 0.8 + 0.96 * (dfil.tgu(0)) / 0.4 - 0.97
                    Else
                        x = 2.4 * (dfil.hl(0)) / 15 - 0.88 * t1 / 0.8 + 0.96 * t2 / 0.4 - 0.97
                    End If
                    '--------------------------------------------------------

                    fp.WriteLine("00  2.400")
                    fp.WriteLine("01  -0.880")
                    fp.WriteLine("02  +0.960")
                    fp.WriteLine("03  -0.970")
                    fp.WriteLine("04  " & Format(dfil.hl(0), "0.000"))

                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(0), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(0), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000")) '08/09/11
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If

                    fp.WriteLine("07  15.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    ' For case 9, hl(0) = 15 gives row 11 = 1.140 and row 12 = 1.630.
                    fp.WriteLine("11  " & Format(0.12 * dfil.hl(0) - 0.66, "0.000"))
                    fp.WriteLine("12  " & Format(0.12 * dfil.hl(0) - 0.17, "0.000"))
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
                Case 0
                    fp.WriteLine("$0  FILTER_B.PFM")
                    ' For dfil.tp = 0, x is |n_fil_smax + n_fil_smin| / n_fil_amax. Example: smax
                    ' = 300, smin = −250 and amax = 200 give 50 / 200 = 0.25000. A zero n_fil_amax
                    ' yields a Double infinity or NaN rather than an exception, and that value is
                    ' what gets formatted.
                    x = System.Math.Abs(dfil.n_fil_smax + dfil.n_fil_smin) / dfil.n_fil_amax               ' 2012/08/09
                    fp.WriteLine("01  " & Format(dfil.n_fil_smax, "0.000"))
                    fp.WriteLine("02  " & Format(System.Math.Abs(dfil.n_fil_smin), "0.000"))    ' 08/01/30
                    fp.WriteLine("03  " & Format(System.Math.Abs(dfil.n_fil_smax + dfil.n_fil_smin), "0.000"))
                    fp.WriteLine("04  " & Format(dfil.n_fil_amax, "0.000"))
                    fp.WriteLine("05  " & Format(x, "0.00000"))
                    fp.WriteLine("06  " & Format(dfil.mg2, "0.000"))
                    ' dfil.mm = 0 selects the first set of constants for rows 07, 09, 10, 12 and
                    ' 14, and any other value selects the second set. Within each set the rows are
                    ' written out of numeric order.
                    If dfil.mm = 0 Then
                        fp.WriteLine("07  0.44")
                        fp.WriteLine("09  0.0178")
                        fp.WriteLine("12  0.0095")
                        fp.WriteLine("10  0.0035")
                        fp.WriteLine("14  0.8174")
                    Else
                        fp.WriteLine("07  0.52")
                        fp.WriteLine("09  0.0145")
                        fp.WriteLine("12  0.0074")
                        fp.WriteLine("10  0.022")
                        fp.WriteLine("14  0.8542")
                    End If
                    ' Rows 08, 11 and 13 carry dfil.d_max, fil_a and fil_b with five decimals;
                    ' none of them is computed in this sub.
                    fp.WriteLine("08  " & Format(dfil.d_max, "0.00000"))
                    fp.WriteLine("11  " & Format(dfil.fil_a, "0.00000"))
                    fp.WriteLine("13  " & Format(dfil.fil_b, "0.00000"))
                Case 7
                    fp.WriteLine("$0  FILTER_J.PFM")

                    '------- 08/09/11 -------------------------------------
                    If (dfil.tg_sw = 0) Then
                        ' Cases 7 and 8 divide hl by 8 instead of 15 and add a term in dfil.jb_kc
                        ' / 1000 (case 7, index 3) or dfil.jb_ks / 550 (case 8, index 4). Example
                        ' for case 7 with hl = 8, tgb = 0.8, tgu = 0.4 and jb_kc = 1000: 2.97 −
                        ' 0.88 + 0.96 + 0.32 − 1.18 = 2.190.
                        x = 2.97 * (dfil.hl(3)) / 8 - 0.88 * (dfil.tgb(3)) / 0.8 + 0.96 * (dfil.tgu(3)) / 0.4 + 0.32 * dfil.jb_kc / 1000 - 1.18
                    Else
                        x = 2.97 * (dfil.hl(3)) / 8 - 0.88 * t1 / 0.8 + 0.96 * t2 / 0.4 + 0.32 * dfil.jb_kc / 1000 - 1.18
                    End If
                    '--------------------------------------------------------

                    fp.WriteLine("00  2.970")
                    fp.WriteLine("01  -0.880")
                    fp.WriteLine("02  +0.960")
                    fp.WriteLine("03  +0.320")
                    fp.WriteLine("04  " & Format(dfil.hl(3), "0.000"))
                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(3), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(3), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000")) '08/09/11
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If

                    fp.WriteLine("07  8.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    ' With hl(3) = 8, rows 11 and 12 are 2.330 and 3.390.
                    fp.WriteLine("11  " & Format(0.35 * dfil.hl(3) - 0.47, "0.000"))
                    fp.WriteLine("12  " & Format(0.35 * dfil.hl(3) + 0.59, "0.000"))
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
                    ' Rows 14–16 print the jb_kc value, the divisor 1000 and the constant −1.18
                    ' used in x. They are literals and must match the formula above.
                    fp.WriteLine("14   " & Format(dfil.jb_kc, "0"))
                    fp.WriteLine("15   " & Format(1000, "0"))
                    fp.WriteLine("16  -1.180")
                Case 8
                    fp.WriteLine("$0  FILTER_J.PFM")

                    '------- 08/09/11 -------------------------------------
                    If (dfil.tg_sw = 0) Then
                        ' Same form as case 7, but with index 4 and dfil.jb_ks / 550. A jb_ks of
                        ' 550 also contributes +0.32.
                        x = 2.97 * (dfil.hl(4)) / 8 - 0.88 * (dfil.tgb(4)) / 0.8 + 0.96 * (dfil.tgu(4)) / 0.4 + 0.32 * dfil.jb_ks / 550 - 1.18
                    Else
                        x = 2.97 * (dfil.hl(4)) / 8 - 0.88 * t1 / 0.8 + 0.96 * t2 / 0.4 + 0.32 * dfil.jb_ks / 550 - 1.18
                    End If
                    '--------------------------------------------------------

                    fp.WriteLine("00  2.970")
                    fp.WriteLine("01  -0.880")
                    fp.WriteLine("02  +0.960")
                    fp.WriteLine("03  +0.320")
                    fp.WriteLine("04  " & Format(dfil.hl(4), "0.000"))
                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(4), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(4), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000")) '08/09/11
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If

                    fp.WriteLine("07  8.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    fp.WriteLine("11  " & Format(0.35 * dfil.hl(4) - 0.47, "0.000"))
                    fp.WriteLine("12  " & Format(0.35 * dfil.hl(4) + 0.59, "0.000"))
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
                    fp.WriteLine("14   " & Format(dfil.jb_ks, "0"))
                    fp.WriteLine("15   " & Format(550, "0"))
                    fp.WriteLine("16  -1.180")
                Case 13
                    fp.WriteLine("$0  FILTER_J.PFM")

                    '------------- 08/09/11 ----------------------------------
                    If (dfil.tg_sw = 0) Then
                        ' Case 13 uses index 5 with the /15 form and subtracts 0.03 × jb_kt /
                        ' 12650 before the −0.34 constant. Example: hl = 15, tgb = 0.8, tgu = 0.4
                        ' and jb_kt = 12650 give 1.09 − 0.88 + 0.96 − 0.03 − 0.34 = 0.800.
                        x = 1.09 * (dfil.hl(5)) / 15 - 0.88 * (dfil.tgb(5)) / 0.8 + 0.96 * (dfil.tgu(5)) / 0.4 - 0.03 * dfil.jb_kt / 12650 - 0.34
                    Else
                        x = 1.09 * (dfil.hl(5)) / 15 - 0.88 * t1 / 0.8 + 0.96 * t2 / 0.4 - 0.03 * dfil.jb_kt / 12650 - 0.34
                    End If
                    '---------------------------------------------------------

                    fp.WriteLine("00  1.09")
                    fp.WriteLine("01  -0.880")
                    fp.WriteLine("02  +0.960")
                    fp.WriteLine("03  -0.030")
                    fp.WriteLine("04  " & Format(dfil.hl(5), "0.000"))
                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(5), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(5), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000")) '08/09/11
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If

                    fp.WriteLine("07  15.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    ' With hl(5) = 15, rows 11 and 12 are 0.470 and 0.990.
                    fp.WriteLine("11  " & Format(0.04 * dfil.hl(5) - 0.13, "0.000"))
                    fp.WriteLine("12  " & Format(0.04 * dfil.hl(5) + 0.39, "0.000"))
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
                    fp.WriteLine("14  " & Format(dfil.jb_kt, "0"))
                    fp.WriteLine("15  " & Format(12650, "0"))
                    fp.WriteLine("16  " & Format(-0.34, "0.000"))
            End Select

        Else
            ' When dinf.kijyun is not 0, only dfil.tp2 values 1 and 2 write filter parameters.
            ' Both use index 1, write no rows 11 or 12, and pass row 04 through moji with width
            ' argument 6.
            Select Case dfil.tp2
                Case 1
                    fp.WriteLine("$0  FILTERG3.PFM")
                    If dfil.tg_sw = 0 Then
                        ' Example with hl = 15, tgb = 0.8 and tgu = 0.4: 0.43 + 1.33 − 0.66 + 0.32
                        ' = 1.420. The signs of the two period terms are the reverse of those in
                        ' the dinf.kijyun = 0 formulas.
                        x = 0.43 * (dfil.hl(1)) / 15 + 1.33 * (dfil.tgb(1)) / 0.8 - 0.66 * (dfil.tgu(1)) / 0.4 + 0.32
                    Else
                        x = 0.43 * (dfil.hl(1)) / 15 + 1.33 * t1 / 0.8 - 0.66 * t2 / 0.4 + 0.32
                    End If
                    fp.WriteLine("00  0.43")
                    fp.WriteLine("01  +1.33")
                    fp.WriteLine("02  -0.66")
                    fp.WriteLine("03  +0.32")
                    fp.WriteLine("04  " & moji(6, Format(dfil.hl(1), "0.000")))
                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(1), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(1), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000")) '08/09/11
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If
                    fp.WriteLine("07  15.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
                Case 2
                    fp.WriteLine("$0  FILTERG4.PFM")

                    If dfil.tg_sw = 0 Then
                        ' With the same inputs, 1.63 + 0.87 − 0.41 − 0.018 = 2.072.
                        x = 1.63 * (dfil.hl(1)) / 15 + 0.87 * (dfil.tgb(1)) / 0.8 - 0.41 * (dfil.tgu(1)) / 0.4 - 0.018
                    Else
                        x = 1.63 * (dfil.hl(1)) / 15 + 0.87 * t1 / 0.8 - 0.41 * t2 / 0.4 - 0.018
                    End If
                    fp.WriteLine("00  1.63")
                    fp.WriteLine("01  +0.87")
                    fp.WriteLine("02  -0.41")
                    fp.WriteLine("03  -0.018")
                    fp.WriteLine("04  " & moji(6, Format(dfil.hl(1), "0.000")))
                    If dfil.tg_sw = 0 Then
                        fp.WriteLine("05  " & Format(dfil.tgb(1), "0.000"))
                        fp.WriteLine("06  " & Format(dfil.tgu(1), "0.000"))
                    Else
                        fp.WriteLine("05  " & Format(t1, "0.000")) '08/09/11
                        fp.WriteLine("06  " & Format(t2, "0.000"))
                    End If
                    fp.WriteLine("07  15.000")
                    fp.WriteLine("08  0.800")
                    fp.WriteLine("09  0.400")
                    fp.WriteLine("10  " & Format(x, "0.000"))
                    fp.WriteLine("13  " & Format(dfil.base, "0.000"))
            End Select
        End If
        ' The sections after the filter are introduced by "$R" lines with fixed numbers: 14 here,
        ' then 16, 21 and 20. Only the "$R" before the coefficient heading is computed, from k0 or
        ' k1.
        fp.WriteLine("$R  14")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("00  フィルター形状")
        ' Two separate Ifs on a Boolean act as an If/Else, so exactly one filter shape reference
        ' is written.
        If Form1.FLIP_SW = False Then
            fp.WriteLine("$0                  FILTERZ.PZK")
        End If
        If Form1.FLIP_SW = True Then
            fp.WriteLine("$0                  FILTERZF.PZK")
        End If
        fp.WriteLine("$R  16")
        fp.WriteLine("$M1 フィルター処理後の加速度波形")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("$0  WAVE_FIL.PFM")
        ' Precedence again groups each And pair. max_gal is shown for dinf.kijyun = 0 with a
        ' non-zero dfil.tp, or for dinf.kijyun = 1 with dfil.tp2 of 1 or 2. Every other case shows
        ' fil_amax, including dfil.tp = 0 and any kijyun other than 0 or 1. This test compares
        ' kijyun with 1, whereas the surrounding branches treat every non-zero kijyun alike.
        If dinf.kijyun = 0 And dfil.tp <> 0 Or dinf.kijyun = 1 And dfil.tp2 = 1 Or dinf.kijyun = 1 And dfil.tp2 = 2 Then
            fp.WriteLine("00  " & Format(dfil.max_gal, "0.000") & "(gal)")
        Else
            fp.WriteLine("00  " & Format(dfil.fil_amax, "0.000") & "(gal)")
        End If
        If Form1.FLIP_SW = False Then
            fp.WriteLine("$0                  WAVE_FIL.PZK")
        Else
            fp.WriteLine("$0                  WAVE_FIF.PZK")
        End If
        fp.WriteLine("$R  21")
        fp.WriteLine("$M1 フィルター処理後の加速度フーリエスペクトル")
        fp.WriteLine("$0  V2_GYO01.PFM")
        If Form1.FLIP_SW = False Then
            fp.WriteLine("$0                  FIL_SPE.PZK")
        Else
            fp.WriteLine("$0                  FIL_SPEF.PZK")
        End If

        ' The duration correction is written only for a non-zero dfil.tp. Each case prints row 03
        ' as a coefficient × ln(s / max_gal) + a constant, using the natural logarithm. Example
        ' for case 1 or 4: s equal to max_gal gives ln 1 = 0, so row 03 is −0.290. A zero or
        ' negative ratio gives −Infinity or NaN rather than an error.
        If dinf.kijyun = 0 Then
            If dfil.tp <> 0 Then
                fp.WriteLine("$R  20")
                fp.WriteLine("$M1 地震動の継続時間補正")
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("00  補正に用いる低減係数")
                Select Case dfil.tp
                    Case 1, 4
                        fp.WriteLine("$0  P_AC_1.PFM")
                        fp.WriteLine("01  " & Format(dfil.s, "0.000"))
                        fp.WriteLine("02  " & Format(dfil.max_gal, "0.000"))
                        fp.WriteLine("03  " & Format(0.36 * System.Math.Log(dfil.s / dfil.max_gal) - 0.29, "0.000"))
                        fp.WriteLine("04  " & Format(dfil.p, "0.000"))
                        fp.WriteLine("05  " & Format(dfil.ac, "0.000"))
                        ' Rows 20–23 right-align the eight-decimal text in an 18-character field
                        ' by padding with spaces. Example: 123.45678900 has 12 characters and gets
                        ' 6 spaces. A text longer than 18 characters passes a negative count to
                        ' Space, which raises an error and ends in ErrorHandle.
                        fp.WriteLine("20  " & Space(18 - Len(Format(dfil.p, "0.00000000"))) & Format(dfil.p, "0.00000000"))
                        fp.WriteLine("21  " & Space(18 - Len(Format(dfil.s, "0.00000000"))) & Format(dfil.s, "0.00000000"))
                        fp.WriteLine("22  " & Space(18 - Len(Format(dfil.max_gal, "0.00000000"))) & Format(dfil.max_gal, "0.00000000"))
                        fp.WriteLine("23  " & Space(18 - Len(Format(dfil.ac, "0.00000000"))) & Format(dfil.ac, "0.00000000"))
                    Case 2, 9
                        fp.WriteLine("$0  P_AC_2.PFM")
                        fp.WriteLine("01  " & Format(dfil.s, "0.000"))
                        fp.WriteLine("02  " & Format(dfil.max_gal, "0.000"))
                        ' dfil.tp 2 and 9 share the P_AC_2 form but use different log
                        ' coefficients, 0.36 and 0.35, and row 06 repeats that coefficient as a
                        ' literal.
                        If dfil.tp = 2 Then
                            fp.WriteLine("03  " & Format(0.36 * System.Math.Log(dfil.s / dfil.max_gal) - 0.2, "0.000"))
                        End If
                        If dfil.tp = 9 Then
                            fp.WriteLine("03  " & Format(0.35 * System.Math.Log(dfil.s / dfil.max_gal) - 0.2, "0.000"))
                        End If
                        fp.WriteLine("04  " & Format(dfil.p, "0.000"))
                        fp.WriteLine("05  " & Format(dfil.ac, "0.000"))
                        If dfil.tp = 2 Then
                            fp.WriteLine("06  " & "0.36")
                        End If
                        If dfil.tp = 9 Then
                            fp.WriteLine("06  " & "0.35")
                        End If
                        fp.WriteLine("20  " & Space(18 - Len(Format(dfil.p, "0.00000000"))) & Format(dfil.p, "0.00000000"))
                        fp.WriteLine("21  " & Space(18 - Len(Format(dfil.s, "0.00000000"))) & Format(dfil.s, "0.00000000"))
                        fp.WriteLine("22  " & Space(18 - Len(Format(dfil.max_gal, "0.00000000"))) & Format(dfil.max_gal, "0.00000000"))
                        fp.WriteLine("23  " & Space(18 - Len(Format(dfil.ac, "0.00000000"))) & Format(dfil.ac, "0.00000000"))
                    ' The remaining cases are: tp 3 with 0.31 and −0.1, tp 7 and 8 with 0.39 and
                    ' −0.42, and tp 13 with 0.31 and −0.08. Other non-zero tp values write only
                    ' the heading rows.
                    Case 3
                        fp.WriteLine("$0  P_AC_3.PFM")
                        fp.WriteLine("01  " & Format(dfil.s, "0.000"))
                        fp.WriteLine("02  " & Format(dfil.max_gal, "0.000"))
                        fp.WriteLine("03  " & Format(0.31 * System.Math.Log(dfil.s / dfil.max_gal) - 0.1, "0.000"))
                        fp.WriteLine("04  " & Format(dfil.p, "0.000"))
                        fp.WriteLine("05  " & Format(dfil.ac, "0.000"))
                        fp.WriteLine("20  " & Space(18 - Len(Format(dfil.p, "0.00000000"))) & Format(dfil.p, "0.00000000"))
                        fp.WriteLine("21  " & Space(18 - Len(Format(dfil.s, "0.00000000"))) & Format(dfil.s, "0.00000000"))
                        fp.WriteLine("22  " & Space(18 - Len(Format(dfil.max_gal, "0.00000000"))) & Format(dfil.max_gal, "0.00000000"))
                        fp.WriteLine("23  " & Space(18 - Len(Format(dfil.ac, "0.00000000"))) & Format(dfil.ac, "0.00000000"))
                    Case 7, 8
                        fp.WriteLine("$0  P_AC_4.PFM")
                        fp.WriteLine("01  " & Format(dfil.s, "0.000"))
                        fp.WriteLine("02  " & Format(dfil.max_gal, "0.000"))
                        fp.WriteLine("03  " & Format(0.39 * System.Math.Log(dfil.s / dfil.max_gal) - 0.42, "0.000"))
                        fp.WriteLine("04  " & Format(dfil.p, "0.000"))
                        fp.WriteLine("05  " & Format(dfil.ac, "0.000"))
                        fp.WriteLine("20  " & Space(18 - Len(Format(dfil.p, "0.00000000"))) & Format(dfil.p, "0.00000000"))
                        fp.WriteLine("21  " & Space(18 - Len(Format(dfil.s, "0.00000000"))) & Format(dfil.s, "0.00000000"))
                        fp.WriteLine("22  " & Space(18 - Len(Format(dfil.max_gal, "0.00000000"))) & Format(dfil.max_gal, "0.00000000"))
                        fp.WriteLine("23  " & Space(18 - Len(Format(dfil.ac, "0.00000000"))) & Format(dfil.ac, "0.00000000"))
                    Case 13
                        fp.WriteLine("$0  P_AC_5.PFM")
                        fp.WriteLine("01  " & Format(dfil.s, "0.000"))
                        fp.WriteLine("02  " & Format(dfil.max_gal, "0.000"))
                        fp.WriteLine("03  " & Format(0.31 * System.Math.Log(dfil.s / dfil.max_gal) - 0.08, "0.000"))
                        fp.WriteLine("04  " & Format(dfil.p, "0.000"))
                        fp.WriteLine("05  " & Format(dfil.ac, "0.000"))
                        fp.WriteLine("20  " & Space(18 - Len(Format(dfil.p, "0.00000000"))) & Format(dfil.p, "0.00000000"))
                        fp.WriteLine("21  " & Space(18 - Len(Format(dfil.s, "0.00000000"))) & Format(dfil.s, "0.00000000"))
                        fp.WriteLine("22  " & Space(18 - Len(Format(dfil.max_gal, "0.00000000"))) & Format(dfil.max_gal, "0.00000000"))
                        fp.WriteLine("23  " & Space(18 - Len(Format(dfil.ac, "0.00000000"))) & Format(dfil.ac, "0.00000000"))
                End Select
            End If

            ' dfil.tp = 4 gets the heading with a "$1" form line and no "$R" line. Every other
            ' dfil.tp gets an "$R" line carrying k0 before the heading.
            If dfil.tp = 4 Then
                fp.WriteLine("$M1 照査用震度の特性値")
                fp.WriteLine("$1  V2_GYO01.PFM")
            Else
                ' k0 is 10 for dfil.tp = 0 and 17 otherwise, plus 4 when the reduction block below
                ' will be written. Example: tp = 2 with aas = 0.9 gives 21, and with aas = 1.0
                ' gives 17. This test must stay in step with the one that guards the reduction
                ' block.
                If (dfil.tp = 0) Then
                    k0 = 10
                Else
                    k0 = 17
                End If
                If (dfil.tp <> 0) And ((1.0 - dfil.aas) > 0.001) Then
                    k0 = k0 + 4
                End If

                fp.WriteLine("$R  " & Format(k0, ""))
                fp.WriteLine("$M1 照査用震度の特性値")
                fp.WriteLine("$0  V2_GYO01.PFM")
            End If


            ' The reduction block is written only when dfil.tp is non-zero and dfil.aas is more
            ' than 0.001 below 1; an aas of 1 or greater writes nothing. It prints aas with
            ' dfil.ac and dfil.ac2, and the coefficient formulas below take ac2 (case 4 also uses
            ' ac).
            If (dfil.tp <> 0) AndAlso ((1.0 - dfil.aas) > 0.001) Then
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("00  地盤改良効果により、地表面最大加速度の低減を行う")
                fp.WriteLine("$0  AC_HOSEI.PFM")
                fp.WriteLine("01  " & Format(dfil.aas, "0.000"))
                fp.WriteLine("02  " & Format(dfil.ac, "0.000"))
                fp.WriteLine("03  " & Format(dfil.ac2, "0.000"))
            End If


            ' Each case sets dfil.snd = a × (mg / 10)^(−b) × (ac2 / 980) + c. It then prints the
            ' inputs, the same expression recomputed as row 03, and dfil.snd rounded as row 04.
            ' Because row 03 repeats the expression instead of reading dfil.snd, any change must
            ' be made in both places. A zero mg makes the power infinite. dfil.tp values without a
            ' case leave dfil.snd unchanged and write nothing.
            Select Case dfil.tp
                Case 1
                    ' Example: mg(1) = 10 makes the power 1, and ac2 = 490 then gives 1.78 × 0.5 +
                    ' 0.04 = 0.93.
                    dfil.snd = 1.78 * (dfil.mg(1) / 10) ^ (-0.55) * (dfil.ac2 / 980) + 0.04
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  照査用震度の特性値")
                    fp.WriteLine("$0  KH_1.PFM")
                    fp.WriteLine("01  " & Format(dfil.mg(1), "0.000"))
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(1.78 * (dfil.mg(1) / 10) ^ (-0.55) * (dfil.ac2 / 980) + 0.04, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
                Case 4
                    ' Case 4 yields three values: dfil.snd from dfil.ac, dfil.snd1 from dfil.ac2
                    ' with the same formula, and dfil.snd2 = 0.65 × snd1. Example with mg(1) = 10,
                    ' ac2 = 490 and ac = 600: snd1 = 0.93, snd2 = 0.6045, and snd ≈ 1.12980.
                    dfil.snd = 1.78 * (dfil.mg(1) / 10) ^ (-0.55) * (dfil.ac / 980) + 0.04
                    dfil.snd1 = 1.78 * (dfil.mg(1) / 10) ^ (-0.55) * (dfil.ac2 / 980) + 0.04
                    dfil.snd2 = dfil.snd1 * 0.65
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  本体工に作用する照査用震度の特性値")
                    fp.WriteLine("$0  KH_4.PFM")
                    fp.WriteLine("01  " & Format(dfil.mg(1), "0.000"))
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(1.78 * (dfil.mg(1) / 10) ^ (-0.55) * (dfil.ac2 / 980) + 0.04, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp1 = Marume.funMarume2(dfil.snd1, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp1, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp1 = Marume.funMarume2(dfil.snd1, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp1, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp1 = Marume.funMarume2(dfil.snd1, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp1, "0.000"))
                    End If
                    ' Row 05 recomputes snd1 × 0.65 without rounding and row 06 is snd2 rounded.
                    ' Rows 07–09 then repeat the pattern for the value based on dfil.ac.
                    fp.WriteLine("05  " & Format(dfil.snd1 * 0.65, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp2 = Marume.funMarume2(dfil.snd2, 1, dinf.Marume, 0)
                        fp.WriteLine("06  " & Format(tmp2, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp2 = Marume.funMarume2(dfil.snd2, 2, dinf.Marume, 0)
                        fp.WriteLine("06  " & Format(tmp2, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp2 = Marume.funMarume2(dfil.snd2, 3, dinf.Marume, 0)
                        fp.WriteLine("06  " & Format(tmp2, "0.000"))
                    End If
                    fp.WriteLine("07  " & Format(dfil.ac, "0.000"))
                    fp.WriteLine("08  " & Format(1.78 * (dfil.mg(1) / 10) ^ (-0.55) * (dfil.ac / 980) + 0.04, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("09  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("09  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("09  " & Format(tmp, "0.000"))
                    End If
                Case 2, 9
                    ' Cases 2 and 9 share the coefficients 1.91, −0.69 and 0.03 with index 0.
                    ' mg(0) = 10 and ac2 = 490 give 0.955 + 0.03 = 0.985.
                    dfil.snd = 1.91 * (dfil.mg(0) / 10) ^ (-0.69) * (dfil.ac2 / 980) + 0.03
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  照査用震度の特性値")
                    fp.WriteLine("$0  KH_2.PFM")
                    fp.WriteLine("01  " & Format(dfil.mg(0), "0.000"))
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(1.91 * (dfil.mg(0) / 10) ^ (-0.69) * (dfil.ac2 / 980) + 0.03, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
                Case 3
                    ' Example: mg(0) = 10 and ac2 = 490 give 1.32 × 0.5 + 0.05 = 0.71.
                    dfil.snd = 1.32 * (dfil.mg(0) / 10) ^ (-0.74) * (dfil.ac2 / 980) + 0.05
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  照査用震度の特性値")
                    fp.WriteLine("$0  KH_3.PFM")
                    fp.WriteLine("01  " & Format(dfil.mg(0), "0.000"))
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(1.32 * (dfil.mg(0) / 10) ^ (-0.74) * (dfil.ac2 / 980) + 0.05, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
                ' For dfil.tp = 0, nothing here computes dfil.snd; the block prints whatever
                ' dfil.snd holds on entry. Rows 01 and 02 show dfil.fil_amax and fil_amax / 980.
                Case 0
                    ' Only when the lower-cased command line equals "/testuser" is dfil.snd
                    ' clamped to 0.05–0.25, and a clamped value switches the form to KH_0_im.
                    ' Example: 0.31 becomes 0.25 and 0.03 becomes 0.05, while 0.12 stays as it is
                    ' and uses KH_0. The clamp changes dfil.snd itself, not just the printed
                    ' value.
                    If StrConv(CmdLine, VbStrConv.Lowercase) = "/testuser" Then     '08/02/29
                        If 0.05 > dfil.snd Then
                            dfil.snd = 0.05
                            fp.WriteLine("$0  KH_0_im.PFM")
                        ElseIf 0.25 < dfil.snd Then
                            dfil.snd = 0.25
                            fp.WriteLine("$0  KH_0_im.PFM")
                        Else
                            fp.WriteLine("$0  KH_0.PFM")
                        End If
                    Else
                        fp.WriteLine("$0  KH_0.PFM")
                    End If
                    fp.WriteLine("01  " & Format(dfil.fil_amax, "0.000"))
                    fp.WriteLine("02  " & Format(dfil.fil_amax / 980, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
                Case 7
                    ' Cases 7 and 8 share the coefficients 1.4, −0.86 and 0.06 and the KH_7 form;
                    ' case 7 reads mg(3) and case 8 reads mg(4). With mg = 10 and ac2 = 490 the
                    ' result is 0.7 + 0.06 = 0.76.
                    dfil.snd = 1.4 * (dfil.mg(3) / 10) ^ (-0.86) * (dfil.ac2 / 980) + 0.06
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  照査用震度の特性値")
                    fp.WriteLine("$0  KH_7.PFM")
                    fp.WriteLine("01  " & Format(dfil.mg(3), "0.000"))
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(1.4 * (dfil.mg(3) / 10) ^ (-0.86) * (dfil.ac2 / 980) + 0.06, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
                Case 8
                    dfil.snd = 1.4 * (dfil.mg(4) / 10) ^ (-0.86) * (dfil.ac2 / 980) + 0.06
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  照査用震度の特性値")
                    fp.WriteLine("$0  KH_7.PFM")
                    fp.WriteLine("01  " & Format(dfil.mg(4), "0.000"))
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(1.4 * (dfil.mg(4) / 10) ^ (-0.86) * (dfil.ac2 / 980) + 0.06, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
                Case 13
                    ' Case 13 reads mg(5) with 1.62, −0.58 and 0.04 and uses the KH_8 form. mg =
                    ' 10 and ac2 = 490 give 0.85.
                    dfil.snd = 1.62 * (dfil.mg(5) / 10) ^ (-0.58) * (dfil.ac2 / 980) + 0.04
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  照査用震度の特性値")
                    fp.WriteLine("$0  KH_8.PFM")
                    fp.WriteLine("01  " & Format(dfil.mg(5), "0.000"))
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(1.62 * (dfil.mg(5) / 10) ^ (-0.58) * (dfil.ac2 / 980) + 0.04, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
            End Select
        Else
            ' Duration correction when dinf.kijyun is not 0. Only dfil.tp2 values 1 and 2 print
            ' parameters; tp2 = 2 uses 0.35 and −0.2 and also writes row 06.
            If dfil.tp2 <> 0 Then
                fp.WriteLine("$R  20")
                fp.WriteLine("$M1 地震動の継続時間補正")
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("$0  V2_GYO01.PFM")
                fp.WriteLine("00  補正に用いる低減係数")
                Select Case dfil.tp2
                    Case 1
                        fp.WriteLine("$0  P_AC_1.PFM")
                        fp.WriteLine("01  " & Format(dfil.s, "0.000"))
                        fp.WriteLine("02  " & Format(dfil.max_gal, "0.000"))
                        fp.WriteLine("03  " & Format(0.36 * System.Math.Log(dfil.s / dfil.max_gal) - 0.29, "0.000"))
                        fp.WriteLine("04  " & Format(dfil.p, "0.000"))
                        fp.WriteLine("05  " & Format(dfil.ac, "0.000"))
                        fp.WriteLine("20  " & Space(18 - Len(Format(dfil.p, "0.00000000"))) & Format(dfil.p, "0.00000000"))
                        fp.WriteLine("21  " & Space(18 - Len(Format(dfil.s, "0.00000000"))) & Format(dfil.s, "0.00000000"))
                        fp.WriteLine("22  " & Space(18 - Len(Format(dfil.max_gal, "0.00000000"))) & Format(dfil.max_gal, "0.00000000"))
                        fp.WriteLine("23  " & Space(18 - Len(Format(dfil.ac, "0.00000000"))) & Format(dfil.ac, "0.00000000"))
                    Case 2
                        fp.WriteLine("$0  P_AC_2.PFM")
                        fp.WriteLine("01  " & Format(dfil.s, "0.000"))
                        fp.WriteLine("02  " & Format(dfil.max_gal, "0.000"))
                        fp.WriteLine("03  " & Format(0.35 * System.Math.Log(dfil.s / dfil.max_gal) - 0.2, "0.000"))
                        fp.WriteLine("04  " & Format(dfil.p, "0.000"))
                        fp.WriteLine("05  " & Format(dfil.ac, "0.000"))
                        fp.WriteLine("06  " & "0.35")
                        fp.WriteLine("20  " & Space(18 - Len(Format(dfil.p, "0.00000000"))) & Format(dfil.p, "0.00000000"))
                        fp.WriteLine("21  " & Space(18 - Len(Format(dfil.s, "0.00000000"))) & Format(dfil.s, "0.00000000"))
                        fp.WriteLine("22  " & Space(18 - Len(Format(dfil.max_gal, "0.00000000"))) & Format(dfil.max_gal, "0.00000000"))
                        fp.WriteLine("23  " & Space(18 - Len(Format(dfil.ac, "0.00000000"))) & Format(dfil.ac, "0.00000000"))
                End Select

            End If

            ' The "$R" value is fixed at 17 on this path, because no reduction block is written
            ' here.
            k1 = 17
            fp.WriteLine("$R  " & Format(k1, ""))
            fp.WriteLine("$M1 照査用震度の特性値")
            fp.WriteLine("$0  V2_GYO01.PFM")
            ' dfil.tp2 = 1 uses the same formula and form as dfil.tp = 1 above. tp2 values other
            ' than 1 and 2 leave dfil.snd unchanged.
            Select Case dfil.tp2
                Case 1
                    dfil.snd = 1.78 * (dfil.mg(1) / 10) ^ (-0.55) * (dfil.ac2 / 980) + 0.04
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  照査用震度の特性値")
                    fp.WriteLine("$0  KH_1.PFM")
                    fp.WriteLine("01  " & Format(dfil.mg(1), "0.000"))
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(1.78 * (dfil.mg(1) / 10) ^ (-0.55) * (dfil.ac2 / 980) + 0.04, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
                Case 2
                    ' For dfil.tp2 = 2, dfil.snd is just ac2 / 980, with no mg term and no row 01.
                    ' Example: ac2 = 294 gives 0.3.
                    dfil.snd = dfil.ac2 / 980
                    fp.WriteLine("$0  V2_GYO01.PFM")
                    fp.WriteLine("00  照査用震度の特性値")
                    fp.WriteLine("$0  KH_9.PFM")
                    fp.WriteLine("02  " & Format(dfil.ac2, "0.000"))
                    fp.WriteLine("03  " & Format(dfil.ac2 / 980, "0.00000"))
                    If dinf.keta = 1 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 1, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.0"))
                    End If
                    If dinf.keta = 2 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 2, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.00"))
                    End If
                    If dinf.keta = 3 Then
                        Dim tmp = Marume.funMarume2(dfil.snd, 3, dinf.Marume, 0)
                        fp.WriteLine("04  " & Format(tmp, "0.000"))
                    End If
            End Select
        End If
        ' On normal completion the writer is closed and the sub exits before the handler label, so
        ' the error message is not shown.
        fp.Close()
        Exit Sub

' Reached from any runtime error after On Error is armed. A message box is shown, the writer is
' closed if it was opened, and the partly written file stays on disk. The error is not rethrown,
' and dfil fields set earlier in the run keep their new values.
ErrorHandle:
        MsgBox("照査用設計震度の帳票作成に失敗しました。", MsgBoxStyle.Exclamation, "帳票エラー")
        If Not fp Is Nothing Then
            fp.Close()
        End If
    End Sub

End Module
