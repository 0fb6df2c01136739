Imports System.IO
Imports System.Drawing.Drawing2D 'GraphicPath

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " 土槽特性 - モデル化 - 土槽要素 "
#Region "Initialization"
    '*********************************************************************************
    '	データの初期化
    '*********************************************************************************
    Private Sub set_dosou_jk()

        Dim i, j As Integer

        Dim grap As Graphics


        '表示クリア

        For j = 0 To AeC_GRID3.RowCount - 1
            ' Every existing row is blanked before refilling, so rows left over from a longer
            ' earlier data set do not stay visible below the new dcnt.ds rows.
            AeC_GRID3.Rows(j).HeaderCell.Value = ""
            For i = 0 To AeC_GRID3.ColumnCount - 1
                AeC_GRID3.Rows(j).Cells(i).Value = ""
            Next i
        Next j

        '土槽特性表示

        For j = 0 To dcnt.ds - 1
            ' The fill loop needs dcnt.ds not to exceed AeC_GRID3.RowCount; otherwise Rows(j)
            ' throws.
            AeC_GRID3.Rows(j).HeaderCell.Value = CStr(j + 1)

            ' "##0.000" keeps three decimals and at least one integer digit, e.g. 1.5 shows as
            ' "1.500" and 0.25 as "0.250".
            AeC_GRID3.Rows(j).Cells(0).Value = Format(dsou(j).hl, "##0.000")
            AeC_GRID3.Rows(j).Cells(1).Value = Format(dsou(j).ra, "##0.000")
            AeC_GRID3.Rows(j).Cells(2).Value = Format(dsou(j).rs, "##0.000")
            AeC_GRID3.Rows(j).Cells(3).Value = Format(dsou(j).vs, "##0.000")
            ' mv is shown with no decimals, so 12.6 displays as "13", and put_dosou_jk reads back
            ' the rounded 13.
            AeC_GRID3.Rows(j).Cells(4).Value = Format(dsou(j).mv, "##0")
            AeC_GRID3.Rows(j).Cells(5).Value = Format(dsou(j).gs, "##0.000")
            AeC_GRID3.Rows(j).Cells(6).Value = Format(dsou(j).ar, "##0.000")
            ' bt gets five decimals, e.g. 0.00012 shows as "0.00012"; with "##0.000" it would show
            ' as "0.000".
            AeC_GRID3.Rows(j).Cells(7).Value = Format(dsou(j).bt, "0.00000")
            AeC_GRID3.Rows(j).Cells(8).Value = Format(dsou(j).kk, "##0.000")
            AeC_GRID3.Rows(j).Cells(9).Value = Format(dsou(j).sb, "##0.000")
        Next j

        ' keisan is 1 when Opt_0102 was checked in put_kihon_jk. Only then are column 5 (gs),
        ' Gpb_0201 and Txt_0201 usable. For 0 or 2 the column is only hidden, and put_dosou_jk
        ' still reads its cells back.
        If dinf.keisan = 1 Then
            AeC_GRID3.Columns(5).Visible = True '剛性比
            Gpb_0200.Visible = False
            Gpb_0201.Visible = True
            Label25.Enabled = True
            Txt_0201.Enabled = True
        Else
            AeC_GRID3.Columns(5).Visible = False '剛性比
            Gpb_0200.Visible = True
            Gpb_0201.Visible = False
            Label25.Enabled = False
            Txt_0201.Enabled = False
        End If
        ' put_dosou_jk reads dcnt.ds back from AEC_RowCount, so it must be set to the number
        ' of rows filled above.
        AeC_GRID3.AEC_RowCount = dcnt.ds    'GARDENIA 必須！！！！


        ' Called only after AEC_RowCount has been set to the filled row count.
        AeC_GRID3.Set_GridofCellEditData()


        '全応力解析
        Txt_0201.Text = Format(dinf.fe, "##0.000")
        ' These four boxes are read back by Val in put_dosou_jk into dinf.fe, detc.wl, detc.jk and
        ' detc.gensui.
        Txt_0202.Text = Format(detc.wl, "##0.000")
        Txt_0203.Text = Format(detc.jk, "##0.000")
        Txt_0204.Text = Format(detc.gensui, "##0.000")

        ' Labels are numbered 3 to 12 for doms(0) to doms(9), so doms must hold at least ten
        ' entries.
        Lbl_0201.Text = "3：" & doms(0).title
        Lbl_0202.Text = "4：" & doms(1).title
        Lbl_0203.Text = "5：" & doms(2).title
        Lbl_0204.Text = "6：" & doms(3).title
        Lbl_0205.Text = "7：" & doms(4).title
        Lbl_0206.Text = "8：" & doms(5).title
        Lbl_0207.Text = "9：" & doms(6).title
        Lbl_0208.Text = "10：" & doms(7).title
        Lbl_0209.Text = "11：" & doms(8).title
        Lbl_0210.Text = "12：" & doms(9).title

        ' The same ten titles also go into editable text boxes. This routine does not write them
        ' back into doms.
        Txt_0220.Text = doms(0).title
        Txt_0221.Text = doms(1).title
        Txt_0222.Text = doms(2).title
        Txt_0223.Text = doms(3).title
        Txt_0224.Text = doms(4).title
        Txt_0225.Text = doms(5).title
        Txt_0226.Text = doms(6).title
        Txt_0227.Text = doms(7).title
        Txt_0228.Text = doms(8).title
        Txt_0229.Text = doms(9).title

        ' Opt_0201 is reselected on every call, whatever was chosen before.
        Opt_0201.Checked = True

        '主ばね特性
        For j = 0 To 99
            ' Exactly 100 rows are cleared regardless of doms(0).ms, so AeC_GRID4 must have at
            ' least 100 rows.
            AeC_GRID4.Rows(j).HeaderCell.Value = ""
            AeC_GRID4.Rows(j).Cells(0).Value = ""
            AeC_GRID4.Rows(j).Cells(1).Value = ""
            AeC_GRID4.Rows(j).Cells(2).Value = ""
        Next

        ' The row count is zeroed before filling and set to doms(0).ms afterwards, so it never
        ' shows more rows than were written.
        AeC_GRID4.AEC_RowCount = 0


        For j = 0 To doms(0).ms - 1
            AeC_GRID4.Rows(j).HeaderCell.Value = CStr(j + 1)
            ' hz gets six decimals, e.g. 0.5 shows as "0.500000", while st and gt get three.
            AeC_GRID4.Rows(j).Cells(0).Value = Format(doms(0).hz(j), "##0.000000")
            AeC_GRID4.Rows(j).Cells(1).Value = Format(doms(0).st(j), "##0.000")
            AeC_GRID4.Rows(j).Cells(2).Value = Format(doms(0).gt(j), "##0.000")
        Next

        AeC_GRID4.AEC_RowCount = doms(0).ms

        AeC_GRID4.Set_GridofCellEditData()

        ' Each chart is painted into its picture box's existing Image with one Graphics at a time.
        grap = Graphics.FromImage(Pic_材料特性.Image)
        myPainting_材料特性(grap)
        grap.Dispose()
        grap = Graphics.FromImage(Pic_せん断ひずみ.Image)
        myPainting_せん断ひずみ(grap)
        grap.Dispose()
        grap = Graphics.FromImage(Pic_剛性比.Image)
        myPainting_剛性比(grap)
        grap.Dispose()
        grap = Graphics.FromImage(Pic_減衰定数.Image)
        myPainting_減衰定数(grap)
        ' Each Graphics is released after its drawing; each picture above is drawn straight into its
        ' Image, so each Image must be set, because Graphics.FromImage does not accept Nothing.
        grap.Dispose()

        ' AG4_cnt keeps the number of main-spring rows just shown, which equals doms(0).ms.
        AG4_cnt = AeC_GRID4.AEC_RowCount

    End Sub

#End Region

#End Region

#Region " 土槽特性 - モデル化 - 液状化 "

#Region "Initialization"
    '*********************************************************************************
    '	データの更新・表示
    '*********************************************************************************
    Private Sub set_ekijyo_jk()

        Dim i, j As Integer


        '表示クリア

        For j = 0 To AeC_GRID5.RowCount - 1
            ' The whole grid is blanked first so that stale rows beyond dcnt.ns vanish.
            AeC_GRID5.Rows(j).HeaderCell.Value = ""
            For i = 0 To AeC_GRID5.ColumnCount - 1
                AeC_GRID5.Rows(j).Cells(i).Value = ""
            Next i
        Next j

        '液状化特性表示

        For j = 0 To dcnt.ns - 1
            AeC_GRID5.Rows(j).HeaderCell.Value = CStr(j + 1)

            AeC_GRID5.Rows(j).Cells(0).Value = Format(deki(j).snd, "##0.000")
            AeC_GRID5.Rows(j).Cells(1).Value = Format(deki(j).nti, "##0.0")
            AeC_GRID5.Rows(j).Cells(2).Value = Format(deki(j).sg, "##0.000")
            AeC_GRID5.Rows(j).Cells(3).Value = Format(deki(j).ip, "##0.000")
            ' esw 0 shows "する"; every other value shows "しない". put_ekijyo_jk maps "しない" back to 1,
            ' so an esw of 2 returns as 1.
            If deki(j).esw = 0 Then
                AeC_GRID5.Rows(j).Cells(4).Value = "する"
            Else
                AeC_GRID5.Rows(j).Cells(4).Value = "しない"
            End If

        Next j

        ' put_ekijyo_jk takes dcnt.ns from AEC_RowCount, so this must equal the rows filled above.
        AeC_GRID5.AEC_RowCount = dcnt.ns    'GARDENIA 必須！！！！
        AeC_GRID5.Set_GridofCellEditData()

        '有効応力解析の設定

        If detc.tsw = 0 Then
            ' tsw 0 selects Opb_0300 and any other value selects Opb_0301, the inverse of the
            ' mapping in put_ekijyo_jk.
            Opb_0300.Checked = True
        Else
            Opb_0301.Checked = True
        End If
        Txt_0300.Text = Format(detc.tihyou, "###0.000")
        Txt_0301.Text = Format(detc.hosei_jatu, "###0.000")
        ' tn_sw decides both the check box and which of the two pictures is visible; exactly one
        ' of Pic_0302 and Pic_0303 is shown.
        If dinf.tn_sw = 0 Then
            Chk_0300.Checked = False
            Pic_0302.Visible = False
            Pic_0303.Visible = True
        Else
            Chk_0300.Checked = True
            Pic_0302.Visible = True
            Pic_0303.Visible = False
        End If

    End Sub

#End Region

#End Region

#Region " Txt/Chk内容の更新 "
    '*********************************************************************************
    '	Txt/Chk内容の更新
    '*********************************************************************************
    Private Sub set_jnami_jk()

        ' nha 0 and 1 both select Opb_0400, and put_jnami_jk writes 1 for that button, so 0
        ' becomes 1 after a round trip. Values outside 0 to 4 leave the buttons as they were.
        Select Case dwav.nha
            Case 0
                Opb_0400.Checked = True

            Case 1
                Opb_0400.Checked = True

            Case 2
                Opb_0401.Checked = True

            Case 3
                Opb_0402.Checked = True

            Case 4
                Opb_0403.Checked = True

        End Select

        Txt_0400.Text = Format(dwav.max, "##0.000")
        If dwav.max_sw = 0 Then
            Chk_0400.Checked = False
        Else
            Chk_0400.Checked = True
        End If
        ' The maximum box can be edited only while Chk_0400 is checked.
        Txt_0400.Enabled = Chk_0400.Checked

        ' sp_max is shown with no decimals, so a fractional value is displayed rounded.
        Txt_0402.Text = Format(dinf.sp_max, "##0")

        wave_disp(0)
        ospe_disp(0)


    End Sub

#End Region

#Region "Data Put"
    '*********************************************************************************
    '	コントロールにより指定されるデータの更新
    '*********************************************************************************
    Private Sub put_kihon_jk()
        Dim i As Integer


        'プロジェクト名称の格納
        '-------------------------------------------------------------------------------
        dinf.gyoumu = Txt_0100.Text


        'その他の入力項目を格納
        '-------------------------------------------------------------------------------

        dinf.wv_lev = Val(Txt_0101.Text)
        ' Val reads the leading number and ignores spaces, e.g. "12.5m" gives 12.5, and text with
        ' no leading digits gives 0.
        dinf.sp_bun = Val(Txt_0132.Text)
        dinf.sp_min = Val(Txt_0133.Text)
        dinf.sp_max = Val(Txt_0134.Text)
        '計算精度
        If dinf.keta < 1 Then dinf.keta = 1 '小数点第１位
        If dinf.keta > 3 Then dinf.keta = 3 '小数点第３位

        '土槽特性モデル化法
        If Opt_0101.Checked Then dinf.keisan = 0 '非線形モデル化
        ' If none of the three options is checked, keisan keeps its previous value.
        If Opt_0102.Checked Then dinf.keisan = 1 '剛性比
        If Opt_0103.Checked Then dinf.keisan = 2 'SoilPlusの合力

        'スペクトル解析
        dinf.spe = 1

        '液状化考慮
        If Chk_0101.Checked Then
            dinf.eki = 1
        Else
            dinf.eki = 0
        End If

        If Chk_0102.Checked Then
            dinf.snd = 1
        Else
            dinf.snd = 0
        End If

        '液状化せん断剛性比
        If Chk_0105.Checked Then
            dinf.h_eki = 1
        Else
            dinf.h_eki = 0
        End If

        If Chk_0107.Checked Then
            dinf.h_eki_F = 1
        Else
            dinf.h_eki_F = 0
        End If

        '指定加速度設定
        If Opt_0108.Checked Then dinf.out_wv = 0 Else dinf.out_wv = 1
        If Opt_0106.Checked Then dinf.out_wv_type = 0 Else dinf.out_wv_type = 1

        '　限界判断の位置　（base/spring)
        If Opt_0104.Checked Then dinf.kijyun = 0 Else dinf.kijyun = 1


        '加速度を入力した杭体ばねの変位と反力の総和を通る直線としてSMACの$B2を計算する
        If Chk_0106.Checked Then dinf.smac_b2 = 1 Else dinf.smac_b2 = 0

        'パラメータ格納

        'M/M0
        dfil.mg2 = Val(Txt_0124.Text)

        '液状化判定パラメータ　モーメント式
        If Chk_0103.Checked Then dfil.mm = 1 Else dfil.mm = 0

        '上部工重量・杭頭重量(上下動)
        dfil.hl(1) = Val(Txt_0102.Text)
        ' Index 1 of the dfil arrays holds the vertical set and index 0 the horizontal set.
        ' Indices 3, 4 and 5 are filled further down; index 2 is not written here.
        dfil.tgb(1) = Val(Txt_0103.Text)
        dfil.tgu(1) = Val(Txt_0104.Text)
        dfil.mg(1) = Val(Txt_0105.Text)
        dfil.ktg(1) = Val(Txt_0106.Text)

        ' Any as below 0.0001, including 0, negatives and text that Val reads as 0, is replaced by
        ' 1, and the box is rewritten. The same guard is repeated for indices 0, 3, 4 and 5.
        If dfil.ktg(1) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & _
                    "低減しない場合はas=1.000とします。" & vbCrLf & _
                    "入力値0.000を1.000に変更しました。", _
                    MsgBoxStyle.Exclamation, "注意")
            dfil.ktg(1) = 1
            Txt_0106.Text = Format("1.000", "")
        End If

        '上部工重量・杭頭重量(水平動)
        dfil.hl(0) = Val(Txt_0107.Text)
        dfil.tgb(0) = Val(Txt_0108.Text)
        dfil.tgu(0) = Val(Txt_0109.Text)
        dfil.mg(0) = Val(Txt_0110.Text)
        dfil.ktg(0) = Val(Txt_0111.Text)

        If dfil.ktg(0) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & _
                    "低減しない場合はas=1.000とします。" & vbCrLf & _
                    "入力値0.000を1.000に変更しました。", _
                    MsgBoxStyle.Exclamation, "注意")
            dfil.ktg(0) = 1
            Txt_0111.Text = Format("1.000", "")
        End If

        'せん断ばね・前面土層バネ
        'せん断ばね
        dfil.sbs = Val(Txt_0131.Text)   '掘削底面位置でのせん断波速度Vso
        ' Txt_0131 is stored twice, into sbs here and into sbs1 below.
        dfil.sbg = Val(Txt_0135.Text)   'ぴったりVso

        'H27.7.24
        dfil.sbs1 = Val(Txt_0131.Text)
        dfil.sbs2 = Val(Txt_0138.Text)
        ' sbs_sw records whether CheckBox2 is ticked, next to the second velocity read from
        ' Txt_0138.
        If CheckBox2.Checked Then
            dfil.sbs_sw = 1
        Else
            dfil.sbs_sw = 0
        End If
        '初期せん断剛性比
        dfil.khg = Val(Txt_0137.Text)
        '----------------------


        '前面土層バネ
        dfil.hl(3) = Val(Txt_0112.Text)
        dfil.tgb(3) = Val(Txt_0113.Text)
        dfil.tgu(3) = Val(Txt_0114.Text)
        dfil.mg(3) = Val(Txt_0115.Text)
        dfil.ktg(3) = Val(Txt_0116.Text)
        dfil.jb_kc = Val(Txt_0117.Text)

        If dfil.ktg(3) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & _
                    "低減しない場合はas=1.000とします。" & vbCrLf & _
                    "入力値0.000を1.000に変更しました。", _
                    MsgBoxStyle.Exclamation, "注意")
            dfil.ktg(3) = 1
            Txt_0116.Text = Format("1.000", "")
        End If


        'せん断ばね・前面土層バネ
        'せん断ばね
        dfil.hl(4) = Val(Txt_0125.Text)
        dfil.tgb(4) = Val(Txt_0126.Text)
        dfil.tgu(4) = Val(Txt_0127.Text)
        dfil.mg(4) = Val(Txt_0128.Text)
        dfil.ktg(4) = Val(Txt_0129.Text)
        dfil.jb_ks = Val(Txt_0130.Text)

        If dfil.ktg(4) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & _
                    "低減しない場合はas=1.000とします。" & vbCrLf & _
                    "入力値0.000を1.000に変更しました。", _
                    MsgBoxStyle.Exclamation, "注意")
            dfil.ktg(4) = 1
            Txt_0129.Text = Format("1.000", "")
        End If


        '側面土層バネ
        dfil.hl(5) = Val(Txt_0118.Text)
        dfil.tgb(5) = Val(Txt_0119.Text)
        dfil.tgu(5) = Val(Txt_0120.Text)
        dfil.mg(5) = Val(Txt_0121.Text)
        dfil.ktg(5) = Val(Txt_0122.Text)
        dfil.jb_kt = Val(Txt_0123.Text)

        If dfil.ktg(5) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & _
                    "低減しない場合はas=1.000とします。" & vbCrLf & _
                    "入力値0.000を1.000に変更しました。", _
                    MsgBoxStyle.Exclamation, "注意")
            dfil.ktg(5) = 1
            Txt_0122.Text = Format("1.000", "")
        End If


        'ダイアフラムウォール
        dfil.ddm_sw = 0 '0:なし、1:あり
        ' The combo index maps to tp non-sequentially, e.g. index 5 gives 7 and index 7 gives 4.
        ' Index 2 also sets ddm_sw, which was reset to 0 just above, so only that index sets it.
        ' An index outside 0 to 11, such as -1 when nothing is selected, leaves tp unchanged.
        If Cmb_0100.SelectedIndex = 0 Then dfil.tp = 0    '種別の数-1に対して、出力する解析条件ファイルのketaに設定するパラメータ
        If Cmb_0100.SelectedIndex = 1 Then dfil.tp = 1
        If Cmb_0100.SelectedIndex = 2 Then dfil.tp = 1 : dfil.ddm_sw = 1
        If Cmb_0100.SelectedIndex = 3 Then dfil.tp = 2
        If Cmb_0100.SelectedIndex = 4 Then dfil.tp = 3
        If Cmb_0100.SelectedIndex = 7 Then dfil.tp = 4
        If Cmb_0100.SelectedIndex = 8 Then dfil.tp = 6
        If Cmb_0100.SelectedIndex = 5 Then dfil.tp = 7
        If Cmb_0100.SelectedIndex = 6 Then dfil.tp = 8
        If Cmb_0100.SelectedIndex = 10 Then dfil.tp = 9
        If Cmb_0100.SelectedIndex = 9 Then dfil.tp = 12
        If Cmb_0100.SelectedIndex = 11 Then dfil.tp = 13

        ' If no option is checked, tp2 keeps its old value.
        If Opt_0110.Checked Then dfil.tp2 = 0 '土被り重量（土・水）
        If Opt_0111.Checked Then dfil.tp2 = 1 '土被り重量（土のみ）
        If Opt_0112.Checked Then dfil.tp2 = 2 '荷重無し

        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        'Grid1
        AeC_GRID1.EndEdit()

        '補正後土槽特性
        '-------------------------------------------------------------------------------
        For i = 0 To AeC_GRID1.AEC_RowCount - 1
            ' EndEdit first commits a cell still being typed into, so that value is included. d_tu
            ' must have room for AEC_RowCount entries.
            d_tu(i).hl = Val(AeC_GRID1.Rows(i).Cells(0).Value)
            d_tu(i).vs = Val(AeC_GRID1.Rows(i).Cells(1).Value)
        Next

        ' tu_ds is stored after the loop and tells later code how many d_tu entries are valid.
        dcnt.tu_ds = AeC_GRID1.AEC_RowCount

        'Grid2
        AeC_GRID2.EndEdit()

        '補正後土槽特性
        '-------------------------------------------------------------------------------
        For i = 0 To AeC_GRID2.AEC_RowCount - 1

            d_tb(i).hl = Val(AeC_GRID2.Rows(i).Cells(0).Value)
            d_tb(i).vs = Val(AeC_GRID2.Rows(i).Cells(1).Value)

        Next

        ' tb_ds likewise gives the number of valid d_tu entries' counterpart, d_tb, taken from
        ' AeC_GRID2.
        dcnt.tb_ds = AeC_GRID2.AEC_RowCount

        If Chk_0104.Checked Then
            dfil.tg_sw = 1
        Else
            dfil.tg_sw = 0
        End If


    End Sub


    '*********************************************************************************
    '	コントロールにより指定されるデータの更新
    '*********************************************************************************
    Private Sub put_dosou_jk()


        ' The row count is taken from AEC_RowCount, which set_dosou_jk set, so grid rows beyond it
        ' are ignored.
        Dim i As Integer

        'Grid3
        AeC_GRID3.EndEdit()

        '土槽特性

        dcnt.ds = AeC_GRID3.AEC_RowCount
        For i = 0 To dcnt.ds - 1

            ' Hidden column 5 (gs) is still read, so its value persists even when keisan is not 1.
            ' dsou needs room for dcnt.ds entries.
            dsou(i).hl = Val(AeC_GRID3.Rows(i).Cells(0).Value)
            dsou(i).ra = Val(AeC_GRID3.Rows(i).Cells(1).Value)
            dsou(i).rs = Val(AeC_GRID3.Rows(i).Cells(2).Value)
            dsou(i).vs = Val(AeC_GRID3.Rows(i).Cells(3).Value)
            dsou(i).mv = Val(AeC_GRID3.Rows(i).Cells(4).Value)
            dsou(i).gs = Val(AeC_GRID3.Rows(i).Cells(5).Value)
            dsou(i).ar = Val(AeC_GRID3.Rows(i).Cells(6).Value)
            dsou(i).bt = Val(AeC_GRID3.Rows(i).Cells(7).Value)
            dsou(i).kk = Val(AeC_GRID3.Rows(i).Cells(8).Value)
            dsou(i).sb = Val(AeC_GRID3.Rows(i).Cells(9).Value)

        Next

        dinf.fe = Val(Txt_0201.Text)
        detc.wl = Val(Txt_0202.Text)
        detc.jk = Val(Txt_0203.Text)
        detc.gensui = Val(Txt_0204.Text)

    End Sub

    Private Sub put_ekijyo_jk()


        ' Mirrors set_ekijyo_jk: dcnt.ns comes from AEC_RowCount and each row refills one deki
        ' entry.
        Dim i As Integer

        'Grid5
        AeC_GRID5.EndEdit()
        '液状化特性

        dcnt.ns = AeC_GRID5.AEC_RowCount
        For i = 0 To dcnt.ns - 1

            deki(i).snd = Val(AeC_GRID5.Rows(i).Cells(0).Value)
            deki(i).nti = Val(AeC_GRID5.Rows(i).Cells(1).Value)
            deki(i).sg = Val(AeC_GRID5.Rows(i).Cells(2).Value)
            deki(i).ip = Val(AeC_GRID5.Rows(i).Cells(3).Value)
            ' Only the exact text "しない" gives esw 1; "する" or any other value gives 0.
            If AeC_GRID5.Rows(i).Cells(4).Value.Equals("しない") Then
                deki(i).esw = 1
            Else
                deki(i).esw = 0
            End If

        Next

        '有効応力解析の設定

        If Opb_0300.Checked Then
            ' Opb_0300 gives tsw 0; otherwise 1, matching the selection made in set_ekijyo_jk.
            detc.tsw = 0
        Else
            detc.tsw = 1
        End If
        detc.tihyou = Val(Txt_0300.Text)
        detc.hosei_jatu = Val(Txt_0301.Text)
        If Chk_0300.Checked = False Then
            dinf.tn_sw = 0
        Else
            dinf.tn_sw = 1
        End If

    End Sub

    '*********************************************************************************
    '	コントロールにより指定されるデータの更新
    '*********************************************************************************
    Private Sub put_jnami_jk()

        ' The four checks run in order, so if several were checked the last one would win. If none
        ' is checked, nha is left unchanged, and no button here writes 0.
        If Opb_0400.Checked Then
            dwav.nha = 1
        End If
        If Opb_0401.Checked Then
            dwav.nha = 2
        End If
        If Opb_0402.Checked Then
            dwav.nha = 3
        End If
        If Opb_0403.Checked Then
            dwav.nha = 4
        End If
        ' The maximum is stored even when Chk_0400 is unchecked and its box is disabled; max_sw
        ' records the check state separately.
        dwav.max = Val(Txt_0400.Text)
        If Chk_0400.Checked Then
            dwav.max_sw = 1
        Else
            dwav.max_sw = 0
        End If

    End Sub
#End Region

#Region " モデル作成木形状 "
    '*************************************************************************************************
    '	モデル作成状況ダイアログ
    '*************************************************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0101.Click
        ' The dialog is modal. Dispose is called because a form shown with ShowDialog is not
        ' disposed when it closes.
        Dim d17 As New Dialog17
        d17.ShowDialog()
        d17.Dispose()
    End Sub
#End Region

#Region "File Open"
    ''' <summary>
    ''' Both the menu item and the toolbar button run this handler.
    ''' </summary>
    Private Sub MenuItem_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Open.Click, ToolStripButton2.Click
        'データの読み込み
        open_Click()


        '画面データ設定
        Tsb_01.PerformClick()

        ' PerformClick raises Tsb_01's Click handlers before the first tab page is selected.
        Tab_01.SelectedTab = Tab_P000

    End Sub
#End Region

End Class
