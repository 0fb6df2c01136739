' Resets the FLIP-side ("_F") analysis state before new ground conditions are entered, then
' deletes leftover work files. It clears or sets defaults for the liquefaction parameters, the
' per-layer intermediate and result arrays, the layer counts, the waveform buffers and the result
' displays on Form1. Soil-layer input in deki_F and the count dcnt_F.ns survive whenever
' dinf.dsou_F is nonzero. File deletion runs last, so a deletion failure still leaves every
' in-memory value already reset.
Imports AecUtility2.AecLicense2
Partial Module Module1

    '地盤条件
    Sub input_data_F()
        Dim i%

        '動的液状化関連データクリア
        dfil_F.tp = -1         '-1:泥炭層を含まない 1:泥炭層を含む
        dfil_F.tp2 = 0         '泥炭層の判定 0:なし 1:あり
        dfil_F.hl(0) = 0.0     '各地層深度
        dfil_F.hl(1) = 0.0
        dfil_F.hl(2) = 0.0
        dfil_F.hl(3) = 0.0
        dfil_F.hl(4) = 0.0
        dfil_F.hl(5) = 0.0
        dfil_F.tgb(0) = 0.0    '有効上載圧
        dfil_F.tgb(1) = 0.0
        dfil_F.tgb(2) = 0.0
        dfil_F.tgb(3) = 0.0
        dfil_F.tgb(4) = 0.0
        dfil_F.tgb(5) = 0.0
        dfil_F.tgu(0) = 0.0    '全上载圧
        dfil_F.tgu(1) = 0.0
        dfil_F.tgu(2) = 0.0
        dfil_F.tgu(3) = 0.0
        dfil_F.tgu(4) = 0.0
        dfil_F.tgu(5) = 0.0
        dfil_F.mg(0) = 15.0        ''深度の刻み(中間微分方程式)
        dfil_F.mg(1) = 10.0        '' 〃
        dfil_F.mg(2) = 10.0        '' 〃
        dfil_F.mg(3) = 20.0        '' 〃
        dfil_F.mg(4) = 20.0        '' 〃
        dfil_F.mg(5) = 10.0        '' 〃
        dfil_F.ktg(0) = 1.0
        dfil_F.ktg(1) = 1.0
        dfil_F.ktg(2) = 1.0
        dfil_F.ktg(3) = 1.0
        dfil_F.ktg(4) = 1.0
        dfil_F.ktg(5) = 1.0
        dfil_F.mg2 = 30.0
        dfil_F.mm = 0
        dfil_F.snd = 0.0
        dfil_F.snd1 = 0.0
        dfil_F.snd2 = 0.0
        dfil_F.tg_sw = 0
        dfil_F.sbs = 0.0
        dfil_F.sbs1 = 0.0
        dfil_F.sbs2 = 0.0
        dfil_F.sbs_sw = 0
        dfil_F.sbg = 0.2
        dfil_F.khg = 0.4
        dfil_F.jb_kc = 1000.0
        dfil_F.jb_ks = 550.0
        dfil_F.jb_kt = 12650.0

        '湿潤密度/Ｋ修正
        detc_F.wl = 0.0
        detc_F.jk = 0.0
        detc_F.kiban = 0.0  'K修正用係数　Vs-N式
        detc_F.gensui = 0  '  均質化用　間隙水圧分担率
        detc_F.tihyou = 0.0
        detc_F.tsw = 0
        detc_F.hosei_jatu = 0.0





        '中間データのクリア
        For i = 0 To D_DTS
            dsou_F(i).hl = 0.0
            dsou_F(i).ra = 0.0
            dsou_F(i).rs = 0.0
            dsou_F(i).vs = 0.0
            dsou_F(i).mv = 0
            dsou_F(i).gs = 0
            dsou_F(i).ar = 0.0
            dsou_F(i).bt = 0.0
            dsou_F(i).kk = 0.0
            dsou_F(i).sb = 0.0
        Next

        For i = 0 To D_DTS
            d_tb_F(i).hl = 0.0
            d_tb_F(i).vs = 0.0
            d_tu_F(i).hl = 0.0
            d_tu_F(i).vs = 0.0
        Next

        '土層データのクリア
        For i = 0 To D_DTS

            ' The entered layer properties are wiped only when dinf.dsou_F is 0; any other value
            ' keeps them, while the computed fields below are cleared in every case.
            If dinf.dsou_F = 0 Then
                deki_F(i).snd = 0.0
                deki_F(i).nti = 0.0
                deki_F(i).sg = 0.0
                deki_F(i).ip = 0.0
                deki_F(i).esw = 0
            End If

            deki_F(i).jatu = 0.0
            deki_F(i).jatu2 = 0.0
            deki_F(i).t_nti = 0.0
            ' These depth fields start at -99.0, and FL, h_fl, GA, GN, HGA and HGN start at -1.0,
            ' unlike the surrounding fields, which reset to 0.
            deki_F(i).h_nti0 = -99.0
            deki_F(i).h_nti1 = -99.0
            deki_F(i).h_nti2 = -99.0
            deki_F(i).h_nti3 = -99.0
            deki_F(i).acc = 0.0
            deki_F(i).sts = 0.0
            deki_F(i).stm = 0.0
            deki_F(i).t_acc = 0.0
            deki_F(i).h_acc = 0.0
            deki_F(i).kekka = 0
            deki_F(i).h_kekka = 0
            deki_F(i).k_34 = 0
            deki_F(i).FL = -1.0
            deki_F(i).h_fl = -1.0
            deki_F(i).dr = 0.0
            deki_F(i).d1 = 0.0
            deki_F(i).nef = 0.0
            deki_F(i).ca = 0.0
            deki_F(i).h_type = 0
            deki_F(i).GA = -1.0
            deki_F(i).GN = -1.0
            deki_F(i).HGA = -1.0
            deki_F(i).HGN = -1.0
        Next

        '層数データのクリア
        dcnt_F.ds = 0

        dcnt_F.tb_ds = 0
        dcnt_F.tu_ds = 0

        ' ns follows the same dinf.dsou_F rule as the layer properties above, so both are kept or
        ' cleared together.
        If dinf.dsou_F = 0 Then
            dcnt_F.ns = 0
        End If

        dcnt_F.ms = 0
        dcnt_F.gs = 0
        dcnt_F.ws = 0
        dcnt_F.mms = 0
        ' ggs is the only count here reset to a nonzero value, 11.
        dcnt_F.ggs = 11

        dwav_F.title = ""
        dwav_F.tim = 0.0
        ' ReDim without Preserve discards the old samples and leaves exactly one element, so
        ' dat(0) exists for the assignment below.
        ReDim dwav_F.dat(0)
        dwav_F.dat(0) = 0.0
        dwav_F.max = 0.0
        dwav_F.max_sw = 0
        dwav_F.nha = 3

        dafs_F.cnt = 0
        ' The sizes come from dafs.cnt rather than the just-zeroed dafs_F.cnt, so each array gets
        ' dafs.cnt + 1 elements.
        ReDim dafs_F.pit(dafs.cnt)
        ReDim dafs_F.dat(dafs.cnt)
        ReDim dafs_F.dat2(dafs.cnt)

        twav_F.ws = 0
        twav_F.tim = 0.0
        ReDim twav_F.dat(0)
        ReDim twav_F.dat2(0)
        twav_F.dat(0) = 0.0
        twav_F.dat2(0) = 0.0
        twav_F.max_wav = 0.0
        twav_F.max_tim = 0.0
        twav_F.fil_max_wav = 0.0
        twav_F.title = ""

        FLIP_WAVE(0) = 0.0
        FLIP_WAVE(1) = 0.0
        FLIP_WAVE(2) = 0.0
        Form1.FLIP_EKI = 0
        '構造モデル・結果データのクリア
        dsou_cnt_F = 0 '最大加速度の深度方向データ数
        For i = 0 To D_DTS
            ksokudo_F(i) = 0.0 '最大加速度
            hizumi_F(i) = 0.0 '最大歪み
            sendan_F(i) = 0.0 '最大せん断応力
        Next


        ' The fixed bound of 200 gives 201 elements, independent of D_DTS.
        For i = 0 To 200
            sokudo_F(i) = 0.0 '最大加速度（耐震計算用）
            sheni_F(i) = 0.0 '最大せん断応力（耐震計算用）
            mslv_F(i) = 0.0 '最大傾斜震度（耐震計算用）
        Next

        Form1.Txt_0601.Text = "0.000" ''最大傾斜震度（耐震計算用）
        Form1.Txt_0602.Text = "0.000" ''地震時変位（計算）
        Form1.Txt_0603.Text = "0.000" ''地震時変位（判定）

        Form1.Lbl_0601.Text = "構造物タイプ"

        Form1.Txt_0604.Text = "0.000"
        Form1.Txt_0605.Text = "0.000"
        Form1.Txt_0606.Text = "0.000"

        Form1.Txt_0605.Visible = False ''照査用設計震度
        Form1.Txt_0606.Visible = False ''照査用設計震度

        Form1.Lbl_0605.Text = "照査用設計震度"

        Form1.Lbl_0606.Visible = False ''照査用設計震度
        Form1.Lbl_0607.Visible = False ''照査用設計震度

        Form1.Btn_0614.Enabled = True

        Form1.Lbl_0609.Text = "標高："

        ' The placeholder is stored in flip.file_name first and then copied to the label, so both
        ' hold the same text.
        flip.file_name = "ファイル名"
        Form1.Lbl_0608.Text = flip.file_name

        '2012-02-22
        On Error GoTo MsgExit


        ' Dir returns an empty string when nothing matches, so Kill is called only when a file
        ' exists; with a wildcard such as ff.*, Kill removes every match.
        If Dir(DYN_PATH & "\FLIP解析\WAVEFILE.txt") <> "" Then Kill(DYN_PATH & "\FLIP解析\WAVEFILE.txt")
        If Dir(DYN_PATH & "\FLIP解析\FLIP_CAL.dat") <> "" Then Kill(DYN_PATH & "\FLIP解析\FLIP_CAL.dat")

        If Dir(DYN_PATH & "\FLIP解析\ff.*") <> "" Then Kill(DYN_PATH & "\FLIP解析\ff.*")  '2021-09-07  追加

        ' These names carry no folder, so they are looked up in the current directory rather than
        ' under DYN_PATH.
        If Dir("JES00F10.PDT") <> "" Then Kill("JES00F10.PDT")    ''新規追加 20241028  
        If Dir("JES00F20.PDT") <> "" Then Kill("JES00F20.PDT")    ''新規追加 20241028  
        If Dir("JES00F30.PDT") <> "" Then Kill("JES00F30.PDT")    ''新規追加 20241028  
        If Dir("JES00F40.PDT") <> "" Then Kill("JES00F40.PDT")    ''新規追加 20241028  

        ' Each ? matches exactly one character, so STR001F.PZK matches but STR01F.PZK does not.
        If Dir("STR???F.PZK") <> "" Then Kill("STR???F.PZK")    ''新規追加 20241028

        If Dir("*F.BMP") <> "" Then Kill("*F.BMP")    ''新規追加 20241028

        ' SMAC_OUT has no extension and no folder, so only that exact name in the current
        ' directory is removed.
        If Dir("SMAC_OUT") <> "" Then Kill("SMAC_OUT")
        Exit Sub
MsgExit:
        ' Reports the failure and exits; files not yet reached stay on disk.
        MsgBox("使用済み処理ファイル消去に失敗しました。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")

        Exit Sub
    End Sub

End Module
