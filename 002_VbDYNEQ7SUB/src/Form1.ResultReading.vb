' Reads the result files that a dynamic response analysis leaves in DYN_PATH and turns them into
' form state. Those files are the design seismic coefficients, the filtered surface acceleration
' history, the Fourier spectrum and the transfer function. It also runs the liquefaction judgment
' for every layer held in deki, and draws the spectrum pictures to BMP files. The methods share
' module-level records (deki, dinf, dfil, twav, dafs, dafs_F, dacs, trans1/trans2) and the FLIP_SW
' and FILTER_SW switches. Most readers first change the current directory to DYN_PATH, so later
' relative file names, including the saved bitmaps, resolve there.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "スペクトル関連サブルーチン"

    '*******************************************************************************
    'サブルーチン名：eki_read()
    '機能　　　　　：液状化判定データを読込む
    '備考　　　　　：全ての地層種類に対して処理を行う
    'サブルーチン呼出：なし
    '*******************************************************************************
    Private Sub eki_read()

        'レベル２地震動判定  *** 99/06/04 ***
        'レベル１地震動の判定結果を使用するので計算は行わない
        Dim l1hantei As Boolean = True

        Dim i As Integer
        Dim dir, ttt As String
        Dim d As System.IO.StreamReader

        '*************** ＰＧＡよりＦＬを求める係数算出 *************************
        For i = 0 To dcnt.cal_ns - 1
            ' Both PGA fields of every layer are cleared first; the two following loops then fill
            ' jatu from ns_jyousai and jatu2 from ns_jyousai2, each looked up by the layer's snd
            ' value, and only jatu2 feeds t_acc below.
            deki(i).jatu = 0#
            deki(i).jatu2 = 0.0#
        Next
        For i = 0 To dcnt.cal_ns - 1

            'PGA===================================================================
            deki(i).jatu = ns_jyousai(deki(i).snd) '液状化PGA仮
            'PGA===================================================================

        Next
        For i = 0 To dcnt.cal_ns - 1

            'PGA===================================================================
            deki(i).jatu2 = ns_jyousai2(deki(i).snd) '液状化PGA仮
            'PGA===================================================================

        Next

        '============================================================

        If FLIP_SW = False Then
            '================ 実時間応答解析用 ============================================

            'チェックをはずした時に加速度がすりかわるので対策

            dir = "STRAS.TXT"
            ' STRAS.TXT is opened relative to the current directory in UTF-8 and read one line per
            ' layer in deki order; eki_read has no On Error, so a missing file or read failure
            ' propagates to the caller.
            d = My.Computer.FileSystem.OpenTextFileReader(dir, System.Text.Encoding.GetEncoding("UTF-8"))

            For i = 0 To dcnt.cal_ns - 1
                ttt = d.ReadLine()
                ' Mid is 1-based, so this keeps characters 13 through 24 of the line; Val turns
                ' that slice into a number and yields 0 when it has no leading digits.
                ttt = Mid(ttt, 13, 12)
                deki(i).stm = Val(ttt)
            Next i

            d.Close()
            '================ 実時間応答解析用 ============================================

        Else
            ' In FLIP mode stm is taken from sendan_F instead of the file: for each layer the loop
            ' walks dsou_no upward and stops at the first one where dsou(0).hl - snd exceeds
            ' mslv_F(dsou_no + 1) by more than 0.0001. If none qualifies, the last sendan_F is
            ' kept. Example: hl=10, snd=3 gives 7; with mslv_F(1)=8 and mslv_F(2)=5, dsou 0 fails
            ' (7-8<0) and dsou 1 stops (7-5=2), so stm=sendan_F(1).
            Dim dsou_no As Integer
            For i = 0 To dcnt.cal_ns - 1
                For dsou_no = 0 To dsou_cnt_F - 1
                    deki(i).stm = sendan_F(dsou_no)
                    If (dsou(0).hl - deki(i).snd - mslv_F(dsou_no + 1)) > 0.0001 Then
                        Exit For
                    End If
                Next dsou_no
            Next i
        End If

        ' 整数にする
        For i = 0 To dcnt.cal_ns - 1

            'PGA===================================================================
            deki(i).jatu2 = Marume.funMarume2(deki(i).jatu2, 3, 0, 0) '   NO1:=１桁(1),2桁(2),3桁(3)   NO2:=0
            'PGA===================================================================

            ' NO3:=四捨五入(0),四捨五入定数(1),偶数丸め(2)   NO4:=四捨五入定数
            deki(i).t_acc = deki(i).stm / deki(i).jatu2 * 980.0# * 0.7 '最大水平加速度小数点第３位で四捨五入
            deki(i).t_acc = Marume.funMarume2(deki(i).t_acc, 3, 0, 0) '   NO1:=１桁(1),2桁(2),3桁(3)   NO2:=0
            ' NO3:=四捨五入(0),四捨五入定数(1),偶数丸め(2)   NO4:=四捨五入定数

            '液状化強度比補正前
            deki(i).h_nti0 = -99.0#
            ' All four strength-ratio variants start at -99, so any variant that the depth/ip
            ' branches below do not assign keeps -99 for the rest of the run.
            deki(i).h_nti1 = -99.0#
            deki(i).h_nti2 = -99.0#
            deki(i).h_nti3 = -99.0#

        Next i

        'レベル２地震はじめ
        For i = 0 To dcnt.cal_ns - 1

            '深度/kh
            deki(i).kekka = 0
            ' kekka and k_34 are reset for every layer, so every layer reaches the judgment loop
            ' below with kekka = 0.
            deki(i).k_34 = 0

            ttt = "No." & Format(i + 1)

            'レベル１地震動の判定結果にて判定を行う  *** 99/06/04 ***
            'LEVEL2に移行　応答解析　元にＦＬ計算　2006.5.27

            If deki(i).sg <= 5.0# Then '水深がEL-5m以浅の時
                '==================================================
                Call touka_n(i, l1hantei) '透過率からのNTIを求める
                deki(i).h_nti1 = deki(i).t_nti
                deki(i).h_nti0 = deki(i).t_nti
                deki(i).hosei = 0
                deki(i).hosei_ks = 1.0#

            ElseIf deki(i).sg < 15.0# Then '水深がEL-5m以浅〜EL-15m以浅の時
                '==================================================
                Call touka_n(i, l1hantei) '透過率からのNTIを求める
                deki(i).h_nti1 = deki(i).t_nti / (0.5 + (15.0# - deki(i).sg) * 0.05) 'K=1.0+(15-SG)*0.1 2002/10/16 Change
                deki(i).h_nti0 = deki(i).t_nti / (0.5 + (15.0# - deki(i).sg) * 0.05) 'K=1.0+(15-SG)*0.1 2002/10/16 Change
                deki(i).hosei = 1
                deki(i).hosei_ks = 0.5 + (15.0# - deki(i).sg) * 0.05 'K=1.0+(15-SG)*0.1 2002/10/16 Change

            ElseIf deki(i).sg >= 15.0# Then '水深がEL-15m以浅の時

                '==================================================
                If deki(i).ip < 10.0# Then
                    '---------------------------------------------------------
                    Call touka_n(i, l1hantei) '透過率からのNTIを求める
                    ' For sg >= 15 and ip < 10 the touka_n ratio is doubled (divided by the 0.5
                    ' factor) and hosei becomes 2.
                    deki(i).h_nti1 = deki(i).t_nti / 0.5 'K=1.0  2002/10/16 Change
                    deki(i).h_nti0 = deki(i).t_nti / 0.5 'K=1.0  2002/10/16 Change
                    deki(i).hosei = 2
                    deki(i).hosei_ks = 0.5
                ElseIf deki(i).ip >= 20.0# Then
                    '------------------------------------------------
                    deki(i).t_nti = deki(i).nti
                    ' For ip >= 20, touka_n is not called; t_nti is copied from nti and the ratio
                    ' becomes nti + 8 + 0.4 * (ip - 10). Example: nti=15 and ip=25 give 15 + 8 + 6
                    ' = 29.
                    deki(i).h_nti2 = deki(i).nti + 8.0# + 0.4 * (deki(i).ip - 10) '補正液状化強度比　vol.2
                    deki(i).h_nti0 = deki(i).nti + 8.0# + 0.4 * (deki(i).ip - 10) '補正液状化強度比　vol.2
                    '水深≧EL-15m以浅（第２種地盤）の時、かつ、補正ＰＧＡ≧１０ ―――――→ ′液状化強度比≧２．５＋０．０３＊水深
                    deki(i).hosei = 3

                    deki(i).hosei_ks = 8.0# + 0.4 * (deki(i).ip - 10) 'KS = 8.0#  vol.2

                    deki(i).kekka = 0
                Else

                    ' The 10 <= ip < 20 case uses the same nti-based formula as ip >= 20 and also
                    ' clears k_34. These layers may be recomputed through touka_n in the judgment
                    ' loop when their first result exceeds 2.
                    deki(i).t_nti = deki(i).nti
                    deki(i).h_nti2 = deki(i).nti + 8.0# + 0.4 * (deki(i).ip - 10) '補正液状化強度比　vol.2
                    deki(i).h_nti0 = deki(i).nti + 8.0# + 0.4 * (deki(i).ip - 10) '補正液状化強度比　vol.2
                    deki(i).hosei = 3

                    deki(i).hosei_ks = 8.0# + 0.4 * (deki(i).ip - 10) 'KS = 8.0#  vol.2

                    deki(i).kekka = 0
                    deki(i).k_34 = 0
                End If

            End If

        Next i

        '*************** 液状化波形で液状化判定を行う *************************

        If (((dinf.h_eki = 1) And (dinf.eki = 1)) Or ((FLIP_SW = True) And (dinf.h_eki_F = 1))) Then
            ' acc_hosei runs once for all layers before judging, under the same condition that
            ' later selects h_acc over t_acc; the two conditions must stay identical or the
            ' judgment would read a corrected acceleration that was never prepared.
            Call acc_hosei() '表層地盤の影響度の基礎地盤の地震波を使用する (2006/12/18) from LEVEL2
        End If


        '-------------------------------------------------------------------------------------
        '------------ 液状化判定      -----------------------------------------------------
        '-------------------------------------------------------------------------------------
        For i = 0 To dcnt.cal_ns - 1

            ' eki_point receives a 1-based layer number, the acceleration chosen by the condition,
            ' and h_nti0. A result of 0 with h_nti0 above 30 is promoted to 4. Example: nti=20 and
            ' ip=20 give 20 + 8 + 4 = 32, so kekka becomes 4.
            If deki(i).kekka = 0 Then
                '液状化強度比による判定
                If ((dinf.h_eki = 1) And (dinf.eki = 1)) Or ((FLIP_SW = True) And (dinf.h_eki_F = 1)) Then
                    deki(i).kekka = eki_point(i + 1, deki(i).h_acc, deki(i).h_nti0) '地下水位が設定されている場合、補正加速度を使用
                Else

                    deki(i).kekka = eki_point(i + 1, deki(i).t_acc, deki(i).h_nti0)
                End If
                If (deki(i).kekka = 0) Then
                    If (deki(i).h_nti0 > 30.0#) Then
                        deki(i).kekka = 4
                    End If
                End If
            End If

            ' Deep layers (sg >= 15) with 10 <= ip < 20 whose result exceeds 2, including the
            ' promoted 4, are judged again. The ratio is replaced by the touka_n value divided by
            ' 0.5, k_34 is flagged, and hosei becomes 4. acc_hosei is rerun inside the loop for
            ' each such layer, and eki_point is called again with h_acc2.
            If deki(i).sg >= 15.0# And deki(i).ip >= 10.0# And deki(i).ip < 20.0# And deki(i).kekka > 2 Then
                '水深≧EL-15m以浅（第２種地盤）の時、かつ、 10≦補正ＰＧＡ＜20 ―――――→ ′液状化強度比≧２．５＋０．０３＊水深
                Call touka_n(i, l1hantei) '透過率からのNTIを求める
                deki(i).h_nti3 = deki(i).t_nti / 0.5              '補正液状化強度比
                deki(i).h_nti0 = deki(i).t_nti / 0.5              '補正液状化強度比
                deki(i).k_34 = 1
                deki(i).hosei = 4
                deki(i).hosei_ks = 0.5

                '---- ここで表層地盤の影響度の計算を行う --------------------------------------------------------
                If ((dinf.h_eki = 1) And (dinf.eki = 1)) Or ((FLIP_SW = True) And (dinf.h_eki_F = 1)) Then
                    Call acc_hosei() '表層地盤の影響度の基礎地盤の地震波を使用する (2006/12/18) from LEVEL2
                End If
                '-----------------------------------------------------------------------------------------------

                '補正加速度及び計算前R時に液状化判定を再び行う
                If ((dinf.h_eki = 1) And (dinf.eki = 1)) Or ((FLIP_SW = True) And (dinf.h_eki_F = 1)) Then
                    deki(i).kekka = eki_point(i + 1, deki(i).h_acc2, deki(i).h_nti0) '地下水位が設定されている場合、補正加速度２を使用
                Else
                    deki(i).kekka = eki_point(i + 1, deki(i).t_acc, deki(i).h_nti0)         '液状化強度比による判定
                End If
            End If

            '砂層は液状化判定を省く（99/03/07）
            If deki(i).esw = 1 Then deki(i).kekka = -1 'Ｆｓ計算前Ｒ
            ' FL, GA and GN start at -1 for every layer, and GA and GN are not assigned anywhere
            ' else in this method. FL is computed only when kekka >= 0, so layers forced to -1 by
            ' esw keep FL = -1.
            deki(i).FL = -1.0#
            deki(i).GA = -1.0#
            deki(i).GN = -1.0#
            If deki(i).kekka >= 0 Then
                ' FL always uses the uncorrected t_acc, even when kekka was judged with h_acc or
                ' h_acc2. It is reset to -1 when t_acc exceeds 600, which includes the Infinity
                ' produced by a zero jatu2.
                deki(i).FL = fl_point(i + 1, deki(i).t_acc, deki(i).h_nti0, 0)
                If deki(i).t_acc > 600.0# Then '６００galを超えている時はＦＬは計算しない
                    deki(i).FL = -1.0#
                End If
            End If

            '--------------------------------------------------------------------------------------------
        Next  'LEVEL2 ここまで i

        ' The judgment data set is built only in the non-FLIP path, matching the branch that read
        ' stm from STRAS.TXT.
        If FLIP_SW = False Then
            '------------ 液状化判定 データセット ---------------------------------------
            Call set_ekijyo_jk() '液状化判定データセット
            '----------------------------------------------------------------------------
        End If
    End Sub
    '*******************************************************************************
    'サブルーチン名：snd_read()
    '機能　　　　　：設計震度の読込みを行う
    '備考　　　　　：
    'サブルーチン呼出：なし
    '*******************************************************************************
    Private Sub snd_read()
        Dim d As StreamReader
        Dim s As String
        Dim file, ttt, ermsg As String
        ermsg = "照査用設計震度の読込みにてエラーが発生しました。"

        file = "sek_kh.dat"
        ' Any failure from here on, including a missing sek_kh.dat in the current directory or a
        ' short file, jumps to ErrHandler.
        On Error GoTo ErrHandler
        d = My.Computer.FileSystem.OpenTextFileReader(file, System.Text.Encoding.GetEncoding("shift_jis"))
        ' sek_kh.dat is read one value per line, and its layout depends on dinf.kijyun and
        ' dfil.tp. With kijyun 0 and tp not 0 it reads snd, snd2 only when tp is 4, then base,
        ' max_gal, s, p, ac, aas and ac2. With tp 0 it reads snd followed by three fixed-column
        ' lines and d_max. Any other kijyun uses the eight-line layout without snd2.
        If (dinf.kijyun = 0) Then                       'レベルは１？(kijyun = 0 か 1 )

            If (dfil.tp <> 0) Then                          'データは地表面のデータ？(dfil.tp = 0 か 上記以外)

                ttt = d.ReadLine()
                dfil.snd = Val(ttt)

                If (dfil.tp = 4) Then                           '2成分の場合(dfil.tp =4)  か1成分目読込み
                    ttt = d.ReadLine()
                    dfil.snd2 = Val(ttt)                        '2成分の場合(dfil.tp =4)  か2成分目読込み
                End If

                ttt = d.ReadLine()
                dfil.base = Val(ttt)                        '基盤面定数の読込み()
                ttt = d.ReadLine()
                dfil.max_gal = Val(ttt)                     'MAX_GALの読込み()
                ttt = d.ReadLine()
                dfil.s = Val(ttt)
                ttt = d.ReadLine()
                dfil.p = Val(ttt)
                ttt = d.ReadLine()
                dfil.ac = Val(ttt)
                ttt = d.ReadLine()
                dfil.aas = Val(ttt)
                ttt = d.ReadLine()
                dfil.ac2 = Val(ttt)

            Else     '地中面
                ttt = d.ReadLine()
                dfil.snd = Val(ttt)
                ttt = d.ReadLine()
                ' The fixed columns are 1-based: characters 1–16, 17–36 and 37–56; a slice past
                ' the end of a shorter line is empty and Val gives 0 for it.
                dfil.n_fil_smax = Val(Mid(ttt, 1, 16))
                dfil.n_fil_smin = Val(Mid(ttt, 17, 20))
                dfil.n_fil_amax = Val(Mid(ttt, 37, 20))
                ttt = d.ReadLine()
                dfil.fil_smax = Val(Mid(ttt, 1, 16))
                dfil.fil_smin = Val(Mid(ttt, 17, 20))
                dfil.fil_amax = Val(Mid(ttt, 37, 20))

                ttt = d.ReadLine()
                dfil.fil_a = Val(Mid(ttt, 1, 16))
                dfil.fil_b = Val(Mid(ttt, 17, 20))
                ttt = d.ReadLine()
                dfil.d_max = Val(ttt)
            End If
        Else
            ttt = d.ReadLine()
            dfil.snd = Val(ttt)
            ttt = d.ReadLine()
            dfil.base = Val(ttt)
            ttt = d.ReadLine()
            dfil.max_gal = Val(ttt)
            ttt = d.ReadLine()
            dfil.s = Val(ttt)
            ttt = d.ReadLine()
            dfil.p = Val(ttt)
            ttt = d.ReadLine()
            dfil.ac = Val(ttt)
            ttt = d.ReadLine()
            dfil.aas = Val(ttt)
            ttt = d.ReadLine()
            dfil.ac2 = Val(ttt)
        End If
        d.Close()

        ' All three boxes are formatted with "##0.000", so 0.15 shows as "0.150". A field not read
        ' in this pass shows whatever value it already held.
        Txt_0500.Text = Format(dfil.snd, "##0.000")
        Txt_0501.Text = Format(dfil.snd1, "##0.000")
        Txt_0502.Text = Format(dfil.snd2, "##0.000")
        Exit Sub

' The message is the only reaction: fields read before the failure keep their new values, and the
' text boxes are not refreshed.
ErrHandler:
        MsgBox(ermsg, MsgBoxStyle.Exclamation, "エラー")

    End Sub
    '*******************************************************************************
    'サブルーチン名：kekks_read()
    '機能　　　　　：フィルター処理後の地表面加速度時刻歴読み込み
    '備考　　　　　：
    'サブルーチン呼出：なし
    '*******************************************************************************
    Private Sub kekks_read()
        Dim d As StreamReader
        Dim file, ttt, ermsg As String
        Dim c As Double = 0

        ' The current drive and directory are changed, so kekks.csv and any later relative file
        ' access in the form resolve under DYN_PATH.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' ReDim with upper bound ws gives ws+1 elements, while the loop fills indices 0 to ws-1
        ' only.
        ReDim twav.dat2(twav.ws) 'data /2成分 処理済みデータを読み込み
        file = "kekks.csv" 'kekks=Filtered_orig *****
        ermsg = "フィルター処理後の地表面加速度時刻歴読込みにてエラーが発生しました。" 'kekks => kekks_2 ****

        On Error GoTo ErrHandler
        d = My.Computer.FileSystem.OpenTextFileReader(file, System.Text.Encoding.GetEncoding("shift_jis"))

        Dim tempArray As String()
        For i As Long = 0 To twav.ws - 1 '-> i を Longに変更しました。
            ' Only the second comma field of each line is kept. A line without a comma, or a file
            ' with fewer than ws lines (ReadLine returns Nothing), raises an error that ends in
            ' ErrHandler.
            tempArray = d.ReadLine().Split(",")
            twav.dat2(i) = Val(tempArray(1))
            '
            If c < Math.Abs(twav.dat2(i)) Then
                c = Math.Abs(twav.dat2(i))
                twav.fil_max_wav = twav.dat2(i)

            End If

        Next

        d.Close()
        Exit Sub

ErrHandler:
        If d IsNot Nothing Then d.Close()
        MsgBox(ermsg, MsgBoxStyle.Exclamation, "エラー")

    End Sub

    '*******************************************************************************
    'サブルーチン名：fsp_disp()
    '機能　　　　　：加速度フーリエスペクトルを表示する
    '備考　　　　　：
    'サブルーチン呼出：なし
    '*******************************************************************************
    Private Sub fsp_disp()
        Dim g As Graphics

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' With filtering on, the output spectrum is drawn twice. FILTER_SW is set False for the
        ' first pass, which saves 加速度フーリエスペクトル1.BMP, and back to True for the second, which saves
        ' …2.BMP. The shared painting routines therefore run once under each setting, and the flag
        ' ends True.
        If (FILTER_SW = True) Then
            FILTER_SW = False
            g = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
            myPainting_出力フーリエスペクトル(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
            myPainting_出力フーリエスペクトル軸値(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
            ' Each saved picture is a composite: the plot is drawn onto the axis-value image at
            ' (60,12) and the axis-name image at (6,126), then the axis image is refreshed and
            ' written as BMP to the current directory.
            g.DrawImage(Pic_出力フーリエスペクトル.Image, New Drawing.Point(60, 12))
            g.DrawImage(Pic_出力フーリエスペクトル軸名称.Image, New Drawing.Point(6, 126))
            Call Pic_出力フーリエスペクトル軸値.Refresh()
            Call Pic_出力フーリエスペクトル軸値.Image.Save("加速度フーリエスペクトル1.BMP", _
                System.Drawing.Imaging.ImageFormat.Bmp)
            g.Dispose()
            FILTER_SW = True
            g = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
            myPainting_出力フーリエスペクトル(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
            myPainting_出力フーリエスペクトル軸値(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
            g.DrawImage(Pic_出力フーリエスペクトル.Image, New Drawing.Point(60, 12))
            g.DrawImage(Pic_出力フーリエスペクトル軸名称.Image, New Drawing.Point(6, 126))
            Call Pic_出力フーリエスペクトル軸値.Refresh()
            Call Pic_出力フーリエスペクトル軸値.Image.Save("加速度フーリエスペクトル2.BMP", _
                System.Drawing.Imaging.ImageFormat.Bmp)
            g.Dispose()
            Pic_フィルター形状.Visible = True
            Pic_フィルター軸値.Visible = True
            Label29.Visible = True
            ' The filter-shape plot is composited onto its axis image at (48,6) and saved as
            ' フィルター形状.BMP; the filter pictures are shown only in this branch.
            g = Graphics.FromImage(Pic_フィルター形状.Image)
            myPainting_フィルター形状(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_フィルター軸値.Image)
            myPainting_フィルター軸値(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_フィルター軸値.Image)
            g.DrawImage(Pic_フィルター形状.Image, New Drawing.Point(48, 6))
            Call Pic_フィルター軸値.Refresh()
            Call Pic_フィルター軸値.Image.Save("フィルター形状.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        Else
            ' Without filtering, only the first spectrum image is produced and the filter pictures
            ' and their label are hidden.
            g = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
            myPainting_出力フーリエスペクトル(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
            myPainting_出力フーリエスペクトル軸値(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
            g.DrawImage(Pic_出力フーリエスペクトル.Image, New Drawing.Point(60, 12))
            g.DrawImage(Pic_出力フーリエスペクトル軸名称.Image, New Drawing.Point(6, 126))
            Call Pic_出力フーリエスペクトル軸値.Refresh()
            Call Pic_出力フーリエスペクトル軸値.Image.Save("加速度フーリエスペクトル1.BMP", _
                System.Drawing.Imaging.ImageFormat.Bmp)
            Pic_フィルター形状.Visible = False
            Pic_フィルター軸値.Visible = False
            Label29.Visible = False
        End If
        g.Dispose()
    End Sub

    '*******************************************************************************
    'サブルーチン名：ospe_disp()
    '機能　　　　　：応答スペクトルを表示する
    '備考　　　　　：
    'サブルーチン呼出：なし
    '*******************************************************************************
    Private Sub ospe_disp(ByVal Index As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim g As Graphics
        ' Index selects the target. 0 paints the input response spectrum and fills AeC_GRID9 from
        ' dat1. 1 paints the output spectrum and fills AeC_GRID10 from dat2. 2 paints the
        ' alternate output spectrum without touching a grid. Any other value paints nothing.
        If (Index = 0) Then
            g = Graphics.FromImage(Pic_入力応答スペクトル.Image)
            myPainting_入力応答スペクトル(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_入力応答スペクトル軸値.Image)
            myPainting_入力応答スペクトル軸値(g)
            g.Dispose()
            ' Every cell and row header is blanked first, so the grid stays empty rather than
            ' stale when the data check below fails.
            For i = 0 To AeC_GRID9.RowCount - 1
                AeC_GRID9.Rows(i).HeaderCell.Value = ""
                For j = 0 To AeC_GRID9.ColumnCount - 1
                    AeC_GRID9.Rows(i).Cells(j).Value = ""
                Next j
            Next i
            ' VB's And evaluates both sides, so dat1 must be allocated even when cnt is 0. When
            ' the check passes, exactly 991 rows (0–990) are written regardless of cnt, so the
            ' grid and pit/dat1 need at least 991 entries.
            If ((dacs.cnt > 0) And (dacs.dat1.Length > 1)) Then
                For i = 0 To 990
                    ' Row headers are right-aligned to width 3 by padding with spaces; row index 6
                    ' gives "7" padded to "  7".
                    AeC_GRID9.Rows(i).HeaderCell.Value = Space(3 - Len(Format(i + 1, ""))) & _
                        Format(i + 1, "")
                    AeC_GRID9.Rows(i).Cells(0).Value = Format(dacs.pit(i), "##0.000")
                    AeC_GRID9.Rows(i).Cells(1).Value = Format(dacs.dat1(i), "##0.000")
                Next i
                AeC_GRID9.AEC_RowCount = 991
                AeC_GRID9.Set_GridofCellEditData()
            End If
        ElseIf (Index = 1) Then
            g = Graphics.FromImage(Pic_出力応答スペクトル.Image)
            myPainting_出力応答スペクトル(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_出力応答スペクトル軸値.Image)
            myPainting_出力応答スペクトル軸値(g)
            g.Dispose()
            For i = 0 To AeC_GRID10.RowCount - 1
                AeC_GRID10.Rows(i).HeaderCell.Value = ""
                For j = 0 To AeC_GRID10.ColumnCount - 1
                    AeC_GRID10.Rows(i).Cells(j).Value = ""
                Next j
            Next i
            If ((dacs.cnt > 0) And (dacs.dat2.Length > 1)) Then
                For i = 0 To 990
                    ' Same header padding and fixed 991-row fill as the input grid, using dat2;
                    ' this grid is also taken out of edit mode after refilling.
                    AeC_GRID10.Rows(i).HeaderCell.Value = Space(3 - Len(Format(i + 1, ""))) & _
                        Format(i + 1, "")
                    AeC_GRID10.Rows(i).Cells(0).Value = Format(dacs.pit(i), "##0.000")
                    AeC_GRID10.Rows(i).Cells(1).Value = Format(dacs.dat2(i), "##0.000")
                Next i
                AeC_GRID10.AEC_RowCount = 991
                AeC_GRID10.Set_GridofCellEditData()
                Call AeC_GRID10.EndEdit()
            End If
        ElseIf (Index = 2) Then
            g = Graphics.FromImage(Pic_出力応答スペクトル.Image)
            myPainting_出力応答スペクトル2(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_出力応答スペクトル軸値.Image)
            myPainting_出力応答スペクトル軸値2(g)
            g.Dispose()
        End If

        ' The directory is set only now, so the BMP names below are written under DYN_PATH with a
        ' file suffix matching Index + 1.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        If (Index = 0) Then
            g = Graphics.FromImage(Pic_入力応答スペクトル軸値.Image)
            g.DrawImage(Pic_入力応答スペクトル.Image, New Drawing.Point(60, 12))
            g.DrawImage(Pic_入力応答スペクトル軸名称.Image, New Drawing.Point(6, 126))
            Call Pic_入力応答スペクトル軸値.Refresh()
            Call Pic_入力応答スペクトル軸値.Image.Save("加速度応答スペクトル1.BMP", System.Drawing.Imaging.ImageFormat.Bmp)

            g.Dispose()
        ElseIf (Index = 1) Then
            g = Graphics.FromImage(Pic_出力応答スペクトル軸値.Image)
            g.DrawImage(Pic_出力応答スペクトル.Image, New Drawing.Point(60, 12))
            g.DrawImage(Pic_出力応答スペクトル軸名称.Image, New Drawing.Point(6, 126))
            Call Pic_出力応答スペクトル軸値.Refresh()
            Call Pic_出力応答スペクトル軸値.Image.Save("加速度応答スペクトル2.BMP", System.Drawing.Imaging.ImageFormat.Bmp)

            g.Dispose()
        ElseIf (Index = 2) Then
            g = Graphics.FromImage(Pic_出力応答スペクトル軸値.Image)
            g.DrawImage(Pic_出力応答スペクトル.Image, New Drawing.Point(60, 12))
            g.DrawImage(Pic_出力応答スペクトル軸名称.Image, New Drawing.Point(6, 126))
            Call Pic_出力応答スペクトル軸値.Refresh()
            Call Pic_出力応答スペクトル軸値.Image.Save("加速度応答スペクトル3.BMP", System.Drawing.Imaging.ImageFormat.Bmp)

            g.Dispose()
        End If
    End Sub
    '*******************************************************************************
    'サブルーチン名：fsp_read()
    '機能　　　　　：加速度フーリエスペクトルデータの読込みを行う
    '備考　　　　　：
    'サブルーチン呼出：なし
    '*******************************************************************************
    Private Sub fsp_read()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim d As System.IO.StreamReader

        Dim file, ttt, ermsg As String
        file = "fu_spc.csv"
        ermsg = "加速度フーリエスペクトル読込みにてエラーが発生しました。"
        On Error GoTo ErrHandler
        d = My.Computer.FileSystem.OpenTextFileReader(file, System.Text.Encoding.GetEncoding("shift_jis"))
        ttt = d.ReadLine()
        ' The first line holds the point count; a blank or non-numeric line gives 0 and the loop
        ' reads nothing.
        dafs.cnt = Val(ttt) '応答スペクトルの点数の読込み

        ' Each ReDim uses cnt as the upper bound, giving cnt+1 elements, of which indices 0 to
        ' cnt-1 are filled.
        ReDim dafs.pit(dafs.cnt) 'ピッチ
        ReDim dafs.dat(dafs.cnt) 'データ
        ReDim dafs.dat2(dafs.cnt) 'データ2

        Dim tempArray As String()
        For i As Long = 0 To dafs.cnt - 1 '-> i を longに書き換えました。
            ttt = d.ReadLine()
            ' Each data line must have at least three comma fields (pitch, data, data2); fewer
            ' fields or too few lines raise an error that ends in ErrHandler.
            tempArray = ttt.Split(",")
            dafs.pit(i) = Val(tempArray(0)) '
            dafs.dat(i) = Val(tempArray(1)) '
            dafs.dat2(i) = Val(tempArray(2)) '
        Next

        d.Close()
        Exit Sub

ErrHandler:
        ' The reader is closed here only if the open succeeded; earlier values in dafs stay as
        ' they were resized or partly filled.
        If d IsNot Nothing Then d.Close()
        MsgBox(ermsg, MsgBoxStyle.Exclamation, "エラー")

    End Sub
    '*******************************************************************************
    'サブルーチン名：fsp_read_F()
    '機能　　　　　：入力加速度及び中間位置での加速度フーリエスペクトルデータの読込みを行う
    '備考　　　　　：
    'サブルーチン呼出：なし
    '*******************************************************************************
    Private Sub fsp_read_F()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim d As System.IO.StreamReader

        Dim file, ttt, ermsg As String
        file = "fu_spc.csv"
        ermsg = "加速度フーリエスペクトル読込みにてエラーが発生しました。"
        On Error GoTo ErrHandler
        ' Same file and layout as fsp_read, but the values go into dafs_F; the two readers differ
        ' only in the target record.
        d = My.Computer.FileSystem.OpenTextFileReader(file, System.Text.Encoding.GetEncoding("shift_jis"))
        ttt = d.ReadLine()
        dafs_F.cnt = Val(ttt) '応答スペクトルの点数の読込み

        ReDim dafs_F.pit(dafs_F.cnt) 'ピッチ
        ReDim dafs_F.dat(dafs_F.cnt) 'データ
        ReDim dafs_F.dat2(dafs_F.cnt) 'データ2

        Dim tempArray As String()
        For i As Long = 0 To dafs_F.cnt - 1 '-> i を longに書き換えました。
            ttt = d.ReadLine()
            tempArray = ttt.Split(",")
            dafs_F.pit(i) = Val(tempArray(0)) '
            dafs_F.dat(i) = Val(tempArray(1)) '
            dafs_F.dat2(i) = Val(tempArray(2)) '
        Next

        d.Close()
        Exit Sub

ErrHandler:
        If d IsNot Nothing Then d.Close()
        MsgBox(ermsg, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "地質条件・荷重下表面"
    '*******************************************************************************
    'サブルーチン名：trans_read()
    '機能　　　　　：伝達関数(TRANS)の読込みを行う
    '備考　　　　　：
    'サブルーチン呼出：なし
    '*******************************************************************************
    '
    ' 読込みフォルダは 'DYN_PATH'に移動して読込む
    '
    Private Sub trans_read()
        ' The file name "TRANS" has no extension and is resolved in DYN_PATH.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim file As String
        Dim til As Integer
        file = "TRANS"

        Dim d As System.IO.StreamReader
        Dim s As String
        Dim ttt As String

        On Error GoTo ErrHandler
        d = My.Computer.FileSystem.OpenTextFileReader(file, System.Text.Encoding.GetEncoding("shift_jis")) 'filenameはDYN_PATHで読み込み
        ttt = d.ReadLine()
        ' The count occupies the first 15 characters; a first line shorter than 15 characters
        ' makes Substring throw and ends in ErrHandler.
        s = ttt.Substring(0, 15)
        til = Val(s)                                '計測点数を読み込み
        ' Both arrays get upper bound til, so til+1 elements, with indices 0 to til-1 filled by
        ' the loop.
        ReDim trans1(til)
        ReDim trans2(til)

        For i As Long = 0 To til - 1 '-> i を longに書き換えました。
            ttt = d.ReadLine()
            ' Each row holds two fixed 15-character fields, amplitude ratio at characters 0–14 and
            ' phase difference at 15–29; a row shorter than 30 characters throws and ends in
            ' ErrHandler.
            trans1(i) = Val(ttt.Substring(0, 15)) '振幅比の読込み amp[][][]
            trans2(i) = Val(ttt.Substring(15, 15))  '位相差の読込み phs[][][]
        Next

        d.Close()
        Exit Sub

ErrHandler:
        ' On failure the reader is closed if it was opened; trans1 and trans2 keep whatever was
        ' already read into the freshly sized arrays.
        If d IsNot Nothing Then d.Close()
        MsgBox("伝達関数ﾌｧｲﾙ(TRANS)が読み込み出来ません。", MsgBoxStyle.Exclamation, "エラー")
    End Sub


#End Region


End Class
