' Writes the Shift JIS report files under DYN_PATH for the calculation conditions, input wave,
' ground conditions, output wave and design seismic coefficient. There are two kinds of file. PFM
' item files hold a name line, a flag line and labelled values. PDT files hold directive lines
' that name those PFM and PZK files, followed by numbered item lines. Form1.FLIP_SW switches every
' routine between the equivalent-linear file names and the FLIP ones, such as JES00F10.PDT.
' cal_jyouken_prn creates JES00010.PDT or JES00F10.PDT anew, and wave_in_prn and the
' ground-condition routines append to it, so cal_jyouken_prn has to run first. Values are read
' from shared structures such as dinf, dwav, twav, detc, dsou, doms, deki and dcnt.
Imports System.IO
Imports System.Math
Imports GardeNia.Ground
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports VB = Microsoft.VisualBasic
Partial Module Module1

#Region "共通帳票作成ルーチン(KH)"

#Region ""


    ''' <summary>
    ''' Creates JES00040.PDT, or JES00F40.PDT in FLIP mode, and writes the design coefficient
    ''' derived from twav.max_wav. The coefficient is also left in dfil.snd, with dfil.snd1 and
    ''' dfil.snd2 reset to 0, for any later reader of dfil.
    ''' </summary>
    Public Sub sek_kh_prn2()
        ' Every file in these routines is opened by a bare name, so this change of drive and
        ' directory decides where the reports are written.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim wfile As StreamWriter
        If Form1.FLIP_SW = False Then
            wfile = My.Computer.FileSystem.OpenTextFileWriter("JES00040.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
            wfile.WriteLine("照査用設計震度")
        Else
            wfile = My.Computer.FileSystem.OpenTextFileWriter("JES00F40.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
            wfile.WriteLine("(FLIP解析) 照査用設計震度")
        End If

        ' Header line: the three date parts and three time parts from dinf, each passed through
        ' moji with 4, then eight spaces and dinf.df. cal_jyouken_prn builds the same header.
        Dim sdate As String = moji(4, Format(dinf.dt(0), ""))
        sdate = sdate & moji(4, Format(dinf.dt(1), ""))
        sdate = sdate & moji(4, Format(dinf.dt(2), ""))
        sdate = sdate & moji(4, Format(dinf.tm(0), ""))
        sdate = sdate & moji(4, Format(dinf.tm(1), ""))
        sdate = sdate & moji(4, Format(dinf.tm(2), ""))
        sdate = sdate & Space(8) & dinf.df

        wfile.WriteLine(sdate & "")
        wfile.WriteLine("$M0 照査用設計震度")
        wfile.WriteLine("$0  V2_GYO01.PFM")
        wfile.WriteLine("$M1 設計震度の算定")
        wfile.WriteLine("$0  V2_GYO01.PFM")
        ' Above 200 gal in absolute value, the coefficient is one third of the cube root of the
        ' value divided by 980; otherwise it is the plain quotient. Example: 400 gal gives (1/3) ×
        ' 0.40816^(1/3) ≈ 0.2473, while 150 gal gives 150/980 ≈ 0.15306.
        If Abs(twav.max_wav) > 200 Then
            dfil.snd = (1 / 3) * Pow(Abs(twav.max_wav) / 980, 1 / 3)

        Else
            dfil.snd = Abs(twav.max_wav) / 980

        End If
        dfil.snd = Abs(dfil.snd)
        dfil.snd1 = 0
        dfil.snd2 = 0
        wfile.WriteLine("$0  FILTER_G.PFM")

        wfile.WriteLine("00  (絶対値:" & Format(Abs(twav.max_wav), "0.000") & "gal)")
        ' The same 200 gal test picks FILTERG1 or FILTERG2 as the layout, so the layout named
        ' always matches the formula used above.
        If Abs(twav.max_wav) > 200 Then
            wfile.WriteLine("$0  FILTERG1.PFM")
        Else
            wfile.WriteLine("$0  FILTERG2.PFM")
        End If
        wfile.WriteLine("00  " & Format(Abs(twav.max_wav), "0.000"))
        wfile.WriteLine("01  " & Format(dfil.snd, "0.00000"))
        ' Item 02 is dfil.snd passed through funMarume2 with dinf.keta digits and dinf.Marume,
        ' then formatted to that many decimals. If keta is outside 1 to 3, no item 02 is written.
        If dinf.keta = 1 Then
            wfile.WriteLine("02  " & Format(funMarume2(dfil.snd, 1, dinf.Marume, 0), "0.0"))
        End If
        If dinf.keta = 2 Then
            wfile.WriteLine("02  " & Format(funMarume2(dfil.snd, 2, dinf.Marume, 0), "0.00"))
        End If
        If dinf.keta = 3 Then
            wfile.WriteLine("02  " & Format(funMarume2(dfil.snd, 3, dinf.Marume, 0), "0.000"))
        End If
        wfile.Close()

    End Sub

    ''' <summary>
    ''' Writes KEISAN.PFM, or KEISAN_F.PFM in FLIP mode, then starts the conditions PDT with the
    ''' header and a directive naming that PFM.
    ''' </summary>
    Sub cal_jyouken_prn()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim fnam As String
        If Form1.FLIP_SW = False Then
            fnam = "KEISAN.PFM"
        Else
            fnam = "KEISAN_F.PFM"
        End If
        ' From here on, any error jumps to errtrap, which shows a message and closes the open
        ' writer; the routine then returns without raising the error.
        On Error GoTo errtrap
        Dim wfile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(fnam, False, System.Text.Encoding.GetEncoding("shift_jis"))
        wfile.WriteLine("WAVE_IN.PFM")
        If Form1.FLIP_SW = False Then
            ' Choose is 1-based, so dinf.keisan 0 selects flag 6 and 1 selects flag 7. Any other
            ' value makes Choose return Nothing, and an empty line is written.
            wfile.WriteLine("" & Choose(dinf.keisan + 1, "6", "7"))                      'ﾌﾗｸﾞ
            wfile.WriteLine("業務名称                   " & dinf.gyoumu)
            ' The pull-back wording is used only when dinf.gyaku is 1 and dinf.keisan is 0; in
            ' every other case the plain method names are listed.
            If dinf.gyaku = 1 And dinf.keisan = 0 Then
                wfile.WriteLine("解析方法                   " & Choose(dinf.keisan + 1, "等価線形化法（SHAKE互換-引き戻し解析）", "ひずみ補間付き等価線形化法（DYNEQ互換）"))
            Else
                wfile.WriteLine("解析方法                   " & Choose(dinf.keisan + 1, "等価線形化法（SHAKE互換）", "ひずみ補間付き等価線形化法（DYNEQ互換）"))
            End If

            ' Under the same condition, the default output point is the base surface instead of
            ' the ground surface, and no wave-type line is written. Otherwise the type line
            ' appears only when dinf.out_wv is 1, the arbitrary-elevation choice.
            If dinf.gyaku = 1 And dinf.keisan = 0 Then
                wfile.WriteLine("出力する加速度波形         " & Choose(dinf.out_wv + 1, "基盤面の加速度波形を求める", "任意位置(" & Format(dinf.wv_lev, "0.000") & "m)の加速度波形を求める"))
            Else
                wfile.WriteLine("出力する加速度波形         " & Choose(dinf.out_wv + 1, "地表面の加速度波形を求める", "任意位置(" & Format(dinf.wv_lev, "0.000") & "m)の加速度波形を求める"))

                If dinf.out_wv = 1 Then
                    wfile.WriteLine("出力する加速度波形のタイプ " & Choose(dinf.out_wv_type + 1, "E+F（観測波）", "2E波"))

                End If

            End If

            ' The elastic-limit frequency is reported only for dinf.keisan 1.
            If dinf.keisan = 1 Then
                wfile.WriteLine("弾性限周波数               " & Format(dinf.fe, "0.000") & "(Hz)")
            End If

            wfile.WriteLine("地下水位標高               " & Format(detc.wl, "0.000") & "(m)")
            wfile.WriteLine("上載荷重                   " & Format(detc.jk, "0.000") & "(kN/m$U2$Z)")
            wfile.WriteLine("基盤の減衰定数             " & Format(detc.gensui, "0.000"))
        Else
            ' In FLIP mode the flag is 4, and the method line shows only the file-name part of the
            ' path in Form1.Txt_0608.
            wfile.WriteLine("4")                      'ﾌﾗｸﾞ '2009.01.16
            wfile.WriteLine("業務名称                   " & dinf.gyoumu)
            wfile.WriteLine("解析方法                   FLIP解析（" & IO.Path.GetFileName(Form1.Txt_0608.Text) & "）")
            wfile.WriteLine("解析データファイル名       " & flip.file_name)
            wfile.WriteLine("地下水位標高               " & Format(detc.wl, "0.000") & "(m)")
        End If
        wfile.Close()

        '計算条件
        If Form1.FLIP_SW = False Then
            ' Append is False here, so any earlier content of the PDT is discarded. wave_in_prn
            ' and the ground-condition routines then append after this header.
            wfile = My.Computer.FileSystem.OpenTextFileWriter("JES00010.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
            wfile.WriteLine("計算条件")
        Else
            wfile = My.Computer.FileSystem.OpenTextFileWriter("JES00F10.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
            wfile.WriteLine("(FLIP解析) 計算条件")
        End If
        Dim sdate As String = moji(4, Format(dinf.dt(0), ""))
        sdate = sdate & moji(4, Format(dinf.dt(1), ""))
        sdate = sdate & moji(4, Format(dinf.dt(2), ""))
        sdate = sdate & moji(4, Format(dinf.tm(0), ""))
        sdate = sdate & moji(4, Format(dinf.tm(1), ""))
        sdate = sdate & moji(4, Format(dinf.tm(2), ""))
        sdate = sdate & Space(8) & dinf.df

        wfile.WriteLine(sdate & "")

        If Form1.FLIP_SW = False Then
            wfile.WriteLine("$N0 -----等価線形解析-----")
            wfile.WriteLine("$0  V2_GYO01.PFM")
        Else
            wfile.WriteLine("$N0 ----FLIP非線形解析----")
            wfile.WriteLine("$0  V2_GYO01.PFM")
        End If
        wfile.WriteLine("$M0 計算条件")
        wfile.WriteLine("$0  V2_GYO01.PFM")
        wfile.WriteLine("$M1 計算条件")
        wfile.WriteLine("$0  V2_GYO01.PFM")
        ' This directive names the PFM written at the top of this routine, so both must follow the
        ' same FLIP switch.
        If Form1.FLIP_SW = False Then
            wfile.WriteLine("$0  KEISAN.PFM")
        Else
            wfile.WriteLine("$0  KEISAN_F.PFM")
        End If
        wfile.WriteLine("$0  V2_GYO01.PFM")
        wfile.Close()

        Exit Sub
errtrap:
        MsgBox("計算条件の帳票作成に失敗しました。", MsgBoxStyle.Exclamation, "帳票エラー")
        If wfile IsNot Nothing Then
            wfile.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the input-wave PFM and appends a section that refers to it to the conditions PDT
    ''' started by cal_jyouken_prn. In equivalent-linear mode it also adds the optional filter block
    ''' and the response-spectrum section.
    ''' </summary>
    Sub wave_in_prn()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim fnam As String
        If Form1.FLIP_SW = False Then
            fnam = "WAVE_IN.PFM"
        Else
            fnam = "WAVE_INF.PFM"
        End If
        On Error GoTo errtrap
        Dim wfile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(fnam, False, System.Text.Encoding.GetEncoding("shift_jis"))
        If Form1.FLIP_SW = False Then
            wfile.WriteLine("WAVE_IN.PFM")
        Else
            wfile.WriteLine("WAVE_INF.PFM")
        End If
        ' dwav.max_sw 0 gives flag 7; 1 gives flag 8 and also adds the scaling line below.
        wfile.WriteLine("" & Choose(dwav.max_sw + 1, "7", "8"))
        wfile.WriteLine("波形名称                   " & dwav.title)
        wfile.WriteLine("最大加速度                 " & Format(dwav.max_wav, "0.000") & "(gal)")
        wfile.WriteLine("時間                       " & Format(dwav.max_tim, "0.000") & "(s)")
        wfile.WriteLine("データ数                   " & Format(dcnt.ws, "0") & "(個)")
        wfile.WriteLine("時間間隔                   " & Format(dwav.tim, "0.000") & "(s)")
        ' Unlike the other Choose calls, dwav.nha is not shifted, so it must already be 1 to 4: 1
        ' is the upward wave and 4 the downward wave. A value outside that range leaves the label
        ' empty.
        wfile.WriteLine("入力波のタイプ             " & Choose(dwav.nha, "上昇波（E）", "観測波（E+F）", "開放基盤波（2E）", "下降波（F）"))
        If dwav.max_sw = 1 Then
            wfile.WriteLine("補間用最大値               " & Format(dwav.max, "") & "(gal)を最大とする波形に変換します")
        End If
        wfile.Close()


        If Form1.FLIP_SW = False Then
            ' Append mode keeps the header and conditions written by cal_jyouken_prn.
            wfile = My.Computer.FileSystem.OpenTextFileWriter("JES00010.PDT", True, System.Text.Encoding.GetEncoding("shift_jis"))
        Else
            wfile = My.Computer.FileSystem.OpenTextFileWriter("JES00F10.PDT", True, System.Text.Encoding.GetEncoding("shift_jis"))
        End If
        wfile.WriteLine("$M1 基盤に入力する加速度波形")
        wfile.WriteLine("$0  V2_GYO01.PFM")
        If Form1.FLIP_SW = False Then
            wfile.WriteLine("$0  WAVE_IN.PFM")

            ' When Form1.Chk_0106 is checked, the SMAC-B2 filter note and WAVE_B2.PZK are inserted
            ' ahead of WAVE_IN.PZK.
            If Form1.Chk_0106.Checked And Form1.FLIP_SW = False Then
                wfile.WriteLine("$0  V2_GYO01.PFM")
                wfile.WriteLine("00  SMAC-B2相当フィルタ        入力地震波をSMAC-B2相当波に変換します")
                wfile.WriteLine("$0                  WAVE_B2.PZK")
            End If

            wfile.WriteLine("$0                  WAVE_IN.PZK")
            wfile.WriteLine("$R  21")
            wfile.WriteLine("$M1 加速度応答スペクトル")
            wfile.WriteLine("$0  V2_GYO01.PFM")
            wfile.WriteLine("$0                  OT_SPE1.PZK")

        Else
            wfile.WriteLine("$0  WAVE_INF.PFM")
            wfile.WriteLine("$0                  WAVE_INF.PZK")
        End If
        wfile.Close()
        Exit Sub
errtrap:
        MsgBox("入力加速度波形の帳票作成に失敗しました。", MsgBoxStyle.Exclamation, "帳票エラー")
        If wfile IsNot Nothing Then
            wfile.Close()
        End If
    End Sub

    ''' <summary>
    ''' Appends the ground-condition section to JES00010.PDT. It writes one item block per dsou
    ''' layer, the ten doms titles, a detail table for each doms entry some layer refers to, and a
    ''' liquefaction block when results exist.
    ''' </summary>
    Sub dsou_jyouken_prn()
        Dim i As Integer, j As Integer
        Dim wfile As StreamWriter
        ' del_sw(i) records that doms(i) is referred to by at least one layer; only indexes 0 to 9
        ' are ever read.
        Dim del_sw(10) As Boolean
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        For i = 0 To 9
            del_sw(i) = False
        Next i
        On Error GoTo errtrap
        wfile = My.Computer.FileSystem.OpenTextFileWriter("JES00010.PDT", True, System.Text.Encoding.GetEncoding("shift_jis"))
        ' The $R value is dcnt.ds plus 16; for example, 10 layers give $R  26.
        wfile.WriteLine("$R  " & Format(dcnt.ds + 16, ""))
        wfile.WriteLine("$M1 地盤条件")
        wfile.WriteLine("$0  V2_GYO01.PFM")
        ' dinf.keisan picks the layout family: 1 uses DOSOU00/01/02 and 0 uses DOSOU10/11/12. Any
        ' other value writes the item lines with no layout directive.
        If dinf.keisan = 1 Then
            wfile.WriteLine("$0  DOSOU00.PFM")
        End If
        If dinf.keisan = 0 Then
            wfile.WriteLine("$0  DOSOU10.PFM")
        End If

        For i = 0 To dcnt.ds - 1
            If dinf.keisan = 1 Then
                wfile.WriteLine("$0  DOSOU01.PFM")
            End If
            If dinf.keisan = 0 Then
                wfile.WriteLine("$0  DOSOU11.PFM")
            End If
            wfile.WriteLine("00  " & Format(i + 1, "0 "))
            wfile.WriteLine("01  " & Format(dsou(i).hl, "0.000 "))
            ' The last layer, i = ds - 1, writes items 05, 09 and 10 blank, and its mv never marks
            ' a doms table.
            If i <> dcnt.ds - 1 Then
                wfile.WriteLine("02  " & Format(dsou(i).ra, "0.000 "))
                wfile.WriteLine("03  " & Format(dsou(i).rs, "0.000 "))
                wfile.WriteLine("04  " & Format(dsou(i).vs, "0.000 "))
                wfile.WriteLine("05  " & Format(dsou(i).mv, "0 "))
                wfile.WriteLine("06  " & Format(dsou(i).gs, "0 "))
                wfile.WriteLine("07  " & Format(dsou(i).ar, "0.000 "))
                wfile.WriteLine("08  " & Format(dsou(i).bt, "0.00000 "))
                ' A kk below 0.0001 is printed as 0.500 instead of its own value; dsou itself is
                ' left unchanged.
                If dsou(i).kk < 0.0001 Then
                    wfile.WriteLine("09  " & Format(0.5, "0.000 "))
                Else
                    wfile.WriteLine("09  " & Format(dsou(i).kk, "0.000 "))
                End If
                wfile.WriteLine("10  " & Format(dsou(i).sb, "0.000 "))
                ' An mv of 3 or more maps to doms index mv - 3. A layer with mv 5 sets del_sw(2),
                ' and that table is later headed "5:" with doms(2).title. An mv of 2 or less marks
                ' nothing.
                If dsou(i).mv > 2 Then
                    del_sw(dsou(i).mv - 3) = True
                End If
            Else
                wfile.WriteLine("02  " & Format(dsou(i).ra, "0.000 "))
                wfile.WriteLine("03  " & Format(dsou(i).rs, "0.000 "))
                wfile.WriteLine("04  " & Format(dsou(i).vs, "0.000 "))
                wfile.WriteLine("05  ")
                wfile.WriteLine("06  " & Format(dsou(i).gs, "0 "))
                wfile.WriteLine("07  " & Format(dsou(i).ar, "0.000 "))
                wfile.WriteLine("08  " & Format(dsou(i).bt, "0.00000 "))
                wfile.WriteLine("09  ")
                wfile.WriteLine("10  ")

            End If

        Next i
        wfile.WriteLine("$0  V2_GYO01.PFM")
        If dinf.keisan = 1 Then
            wfile.WriteLine("$0  DOSOU02.PFM")
        End If
        If dinf.keisan = 0 Then
            wfile.WriteLine("$0  DOSOU12.PFM")
        End If

        ' All ten doms titles are listed, whether or not any layer uses them.
        wfile.WriteLine("00  " & doms(0).title)
        wfile.WriteLine("01  " & doms(1).title)
        wfile.WriteLine("02  " & doms(2).title)
        wfile.WriteLine("03  " & doms(3).title)
        wfile.WriteLine("04  " & doms(4).title)
        wfile.WriteLine("05  " & doms(5).title)
        wfile.WriteLine("06  " & doms(6).title)
        wfile.WriteLine("07  " & doms(7).title)
        wfile.WriteLine("08  " & doms(8).title)
        wfile.WriteLine("09  " & doms(9).title)
        wfile.WriteLine("$0  V2_GYO01.PFM")
        ' Each marked doms entry gets doms(i).ms rows of hz, st and gt. The rows sit between an $H
        ' line naming DOSOU30H.PFM and an empty $H line.
        For i = 0 To 9
            If del_sw(i) = True Then
                wfile.WriteLine("$H  DOSOU30H.PFM")
                wfile.WriteLine("$0  DOSOU30.PFM")
                wfile.WriteLine("01  " & Format(i + 3, "0") & ":" & doms(i).title)
                For j = 0 To doms(i).ms - 1
                    wfile.WriteLine("$0  DOSOU31.PFM")
                    wfile.WriteLine("01  " & Format(j + 1, "0 "))
                    wfile.WriteLine("02  " & Format(doms(i).hz(j), "0.000000 "))
                    wfile.WriteLine("03  " & Format(doms(i).st(j), "0.000 "))
                    wfile.WriteLine("04  " & Format(doms(i).gt(j), "0.000 "))
                Next j
                wfile.WriteLine("$H  ")
                wfile.WriteLine("$0  V2_GYO01.PFM")
            End If
        Next i

        'ユーザー液状化検討結果があれば
        If dcnt.cal_ns >= 1 AndAlso (dinf.eki = 1 Or Form1.FLIP_SW = True) Then
            ' The enclosing test requires dcnt.cal_ns to be at least 1, so deki(cal_ns - 1) is the
            ' last computed entry. The $R value is Int(snd + 6) + 1; for example, snd 12.3 gives
            ' 19.
            wfile.WriteLine("$R  " & (Int(deki(dcnt.cal_ns - 1).snd + 6) + 1).ToString)
            wfile.WriteLine("$M1 液状化条件")
            wfile.WriteLine("$0  V2_GYO01.PFM")
            If Form1.FLIP_SW = False Then
                wfile.WriteLine("$0                  EKIJYO30.PZK")
            Else
                wfile.WriteLine("$0                  EKIJYO3F.PZK")
            End If
        End If

        wfile.Close()
        Exit Sub
errtrap:
        MsgBox("地盤条件の帳票作成に失敗しました。", MsgBoxStyle.Exclamation, "帳票エラー")
        If wfile IsNot Nothing Then
            wfile.Close()
        End If

    End Sub

    ''' <summary>
    ''' FLIP ground table taken from the grid. With Index not 0, it first rewrites the conditions
    ''' PDT through cal_jyouken_prn and wave_in_prn, and may end with the liquefaction block. With
    ''' Index 0, it only appends the table to the existing JES00F10.PDT.
    ''' </summary>
    Sub dsou_jyouken_FLIP_prn(ByVal Index As Integer)
        Dim i As Integer
        Dim wfile As StreamWriter
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        On Error GoTo errtrap
        If Index <> 0 Then
            cal_jyouken_prn()
            wave_in_prn()
        End If
        wfile = My.Computer.FileSystem.OpenTextFileWriter("JES00F10.PDT", True, System.Text.Encoding.GetEncoding("shift_jis"))
        wfile.WriteLine("$M1 地盤条件")
        wfile.WriteLine("$0  V2_GYO01.PFM")
        wfile.WriteLine("$0  DOSOU50.PFM")
        For i = 0 To dcnt.ds - 1
            wfile.WriteLine("$0  DOSOU51.PFM")
            wfile.WriteLine("00  " & Format(i + 1, "0 "))
            ' Values come straight from AeC_GRID8, not dsou, so the grid needs at least ds
            ' rows. Val gives 0 for empty or non-numeric cells. Report items do not follow grid
            ' column order: cell 3 is item 02, and cells 1 and 2 are items 03 and 04.
            wfile.WriteLine("01  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(0).Value), "0.000 "))
            If i <> dcnt.ds - 1 Then
                wfile.WriteLine("02  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(3).Value), "0.00 "))
                wfile.WriteLine("03  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(1).Value), "0.000 "))
                wfile.WriteLine("04  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(2).Value), "0.0000E+00 "))
                wfile.WriteLine("05  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(4).Value), "0.0 "))
                wfile.WriteLine("06  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(5).Value), "0.00 "))
                ' A cell-6 value below 0.0001 is printed as --- for every layer but the last; the
                ' last layer prints the value as it is.
                If Val(Form1.AeC_GRID8.Rows(i).Cells(6).Value) < 0.0001 Then
                    wfile.WriteLine("07  --- ")
                Else
                    wfile.WriteLine("07  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(6).Value), "0.000 "))
                End If
            Else
                wfile.WriteLine("02  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(3).Value), "0.00 "))
                wfile.WriteLine("03  ")
                wfile.WriteLine("04  ")
                wfile.WriteLine("05  ")
                wfile.WriteLine("06  ")
                wfile.WriteLine("07  " & Format(Val(Form1.AeC_GRID8.Rows(i).Cells(6).Value), "0.000 "))
            End If

        Next i
        wfile.WriteLine("$0  V2_GYO01.PFM")

        If Index <> 0 Then
            ' Without liquefaction results, the file is closed here and deki is never read. With
            ' Index 0 this whole block is skipped.
            If dcnt.cal_ns < 1 Then
                wfile.Close()
                Exit Sub
            End If
            'ユーザー液状化検討結果があれば
            If dinf.eki = 1 Or Form1.FLIP_SW = True Then
                wfile.WriteLine("$R  " & (Int(deki(dcnt.cal_ns - 1).snd + 6) + 1).ToString)
                wfile.WriteLine("$M1 液状化条件")
                wfile.WriteLine("$0  V2_GYO01.PFM")
                If Form1.FLIP_SW = False Then
                    wfile.WriteLine("$0                  EKIJYO30.PZK")
                Else
                    wfile.WriteLine("$0                  EKIJYO3F.PZK")
                End If
            End If
        End If
        wfile.Close()
        Exit Sub
errtrap:
        MsgBox("地盤条件の帳票作成に失敗しました。", MsgBoxStyle.Exclamation, "帳票エラー")
        If wfile IsNot Nothing Then
            wfile.Close()
        End If

    End Sub

    ''' <summary>
    ''' Writes only the output-wave PFM: flag 4, the output-point text, and twav's peak and its
    ''' time. No PDT is touched.
    ''' </summary>
    Sub wave_ans_pfm()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim fnam As String
        If Form1.FLIP_SW = False Then
            fnam = "WAVE_ANS.PFM"
        Else
            fnam = "WAVE_ANF.PFM"
        End If
        On Error GoTo errtrap
        Dim wfile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(fnam, False, System.Text.Encoding.GetEncoding("shift_jis"))
        wfile.WriteLine("WAVE_ANS.PFM")
        wfile.WriteLine("4")
        If Form1.FLIP_SW = False Then
            If dinf.gyaku = 1 And dinf.keisan = 0 Then
                wfile.WriteLine("出力波形                   " & Choose(dinf.out_wv + 1, "基盤面の加速度波形", "任意標高の加速度波形 " & Format(dinf.wv_lev, "0.000") & "(m)"))
            Else
                wfile.WriteLine("出力波形                   " & Choose(dinf.out_wv + 1, "地表面の加速度波形", "任意標高の加速度波形 " & Format(dinf.wv_lev, "0.000") & "(m)"))
            End If
        Else
            ' In FLIP mode the elevation comes from dinf.wv_lev_F instead of dinf.wv_lev, and no
            ' surface choice is offered.
            wfile.WriteLine("出力波形                   " & "指定標高の加速度波形 " & Format(dinf.wv_lev_F, "0.000") & "(m)")
        End If
        ' These are twav's signed values, whereas sek_kh_prn2 reports the absolute peak.
        wfile.WriteLine("最大加速度                 " & Format(twav.max_wav, "0.000") & "(gal)")
        wfile.WriteLine("時間                       " & Format(twav.max_tim, "0.000") & "(s)")
        wfile.Close()
        Exit Sub
errtrap:
        MsgBox("地表面加速度波形の帳票作成に失敗しました。", MsgBoxStyle.Exclamation, "帳票エラー")
        If wfile IsNot Nothing Then
            wfile.Close()
        End If
    End Sub

#End Region

#End Region

End Module
