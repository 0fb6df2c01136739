Partial Module Module1
    '-----------------------------------------------------------------------------------------------
    '　　サブルーチン名　openfile
    '　　処理　　　　　　条件ファイル選択によるファイル読込
    '-----------------------------------------------------------------------------------------------
    Public Sub openfile(name As String)
        '//********************************************************************************************************************************
        Dim i As Long, j As Integer
        Dim Wk_data As String
        '//********************************************************************************************************************************

        Call input_data(1)                      '//コントロール値を初期化
        Form1.Tsb_01.PerformClick()             '//コマンドボタンをクリック


        ' The caller passes the name without an extension; .dyn is appended here (the extension the open and save dialogs use).
        Wk_data = name & ".dyn"                 '//条件ファイルポイント
        ' From here on, any runtime error jumps to Read_Error. The two reset calls above run
        ' outside this handler.
        On Error GoTo Read_Error
        Dim reader As System.IO.StreamReader = Nothing
        Dim wriw As System.IO.StreamWriter = Nothing
        Dim wr As System.IO.StreamReader = Nothing
        ' The file is read as Shift_JIS, so titles and names in it must be stored in that
        ' encoding.
        reader = My.Computer.FileSystem.OpenTextFileReader(Wk_data, System.Text.Encoding.GetEncoding("shift_jis"))
        '//==============================================================================
        '// 条件ファイルの読込 
        '//==============================================================================
        Dim str As String
        Dim sp() As String

        ' The first line is the format version. Every later VER_NO test decides which lines exist,
        ' so the reads must follow the exact order of the lines in the file. Val takes only the
        ' leading number, and a line with no number gives 0, which is handled as the oldest
        ' layout.
        str = reader.ReadLine()
        VER_NO = Val(str)


        '//基本条件---------------------------------
        str = reader.ReadLine()
        dinf.gyoumu = str               'P.1 　　　解析名称
        str = reader.ReadLine()
        dinf.keisan = Val(str)              'P.1 　　　計算条件
        str = reader.ReadLine()
        dinf.fe = Val(str)                  'P.1　　   地下水面による補正 
        str = reader.ReadLine()
        dinf.eki = Val(str)                 'P.1　　   液状化検討時間軸計算回数(時間軸) 

        If VER_NO >= 9 Then                                     '//VER.9:追加 2014.04
            str = reader.ReadLine()
            dinf.h_eki = Val(str)           'P.1　　   液状化検討時間軸計算回数(時間軸)(地盤) 
            str = reader.ReadLine()
            dinf.h_eki_F = Val(str)           'P.1　　   液状化検討時間軸計算回数(時間軸)(地盤) 
        Else
            dinf.h_eki = 1                  'P.1　　   液状化検討時間軸計算回数(時間軸)(地盤) 
            dinf.h_eki_F = 1                  'P.1　　   液状化検討時間軸計算回数(時間軸)(地盤) 
        End If

        If VER_NO >= 10 Then                                     '//VER.10:追加 2014.04
            str = reader.ReadLine()
            dinf.tn_sw = Val(str)           'P.1　　   液状化検討時間軸スイッチ(時間軸)(地盤) 
            str = reader.ReadLine()
            dinf.tn_sw_F = Val(str)           'P.1　　   液状化検討時間軸スイッチ(時間軸)(地盤) 
        Else
            dinf.tn_sw = 1                  'P.1　　   液状化検討時間軸スイッチ(時間軸)(地盤) 
            dinf.tn_sw_F = 1                  'P.1　　   液状化検討時間軸スイッチ(時間軸)(地盤) 
        End If

        str = reader.ReadLine()
        dinf.snd = Val(str)                 'P.1　　   空気による液状化 
        str = reader.ReadLine()
        dinf.out_wv = Val(str)              'P.1          出力波形の呼び出し 
        str = reader.ReadLine()
        dinf.wv_lev = Val(str)              'P.1          入力波を加える高さ(標高)
        str = reader.ReadLine()
        dinf.spe = Val(str)                'P.1          FFTの計算 
        str = reader.ReadLine()
        dinf.sp_bun = Val(str)              'P.1          入力波スペクトル分割数  

        str = reader.ReadLine()
        dinf.sp_min = Val(str)              'P.1          入力波スペクトル分割数  
        str = reader.ReadLine()
        dinf.sp_max = Val(str)              'P.1          入力波スペクトル分割数  
        str = reader.ReadLine()
        dinf.sp_gst = Val(str)              'P.1          入力波スペクトル分割数  
        str = reader.ReadLine()
        dinf.nka = Val(str)             'P.1          スペクトル分布の算定方法
        str = reader.ReadLine()
        dinf.nse = Val(str)            'P.1          データセット数 

        ' The sp_bun value just read is replaced by the span between sp_max and sp_min times 100.
        ' For example, sp_min 0.1 and sp_max 20.0 give 1990. Its line must still be read so the
        ' following fields stay in step.
        dinf.sp_bun = (dinf.sp_max - dinf.sp_min) * 100

        If VER_NO >= 3 Then               '//VER.3:追加
            str = reader.ReadLine()
            dinf.wv_lev_F = Val(str)           'P.1          入力波を加える高さ(標高)
            ' The label shows three decimals; for example, 2.5 gives 標高：2.500m.
            Form1.Lbl_0609.Text = "標高：" & Format(dinf.wv_lev_F, "0.000") & "m"
        Else
            dinf.wv_lev_F = 0.0
            Form1.Lbl_0609.Text = "標高："
        End If
        ' Marume and keta have no default. Files older than version 6 or 7 leave them at the
        ' values they held before this call.
        If VER_NO >= 6 Then                                     '//VER.6:追加
            str = reader.ReadLine()
            dinf.Marume = Val(str)                              'P.1          データセット数 
        End If

        If VER_NO >= 7 Then                                     '//VER.7:追加 2012.07
            str = reader.ReadLine()
            dinf.keta = Val(str)                                'P.1          データセット数 
        End If
        If VER_NO >= 11 Then                                     '//VER.11:追加 2015   
            str = reader.ReadLine()
            dinf.kijyun = Val(str)              'P.1          基準初期値セットスイッチ
            str = reader.ReadLine()
            dinf.smac_b2 = Val(str)             'P.1          比例定数（ｂ2）スケール倍率
        Else
            dinf.kijyun = 0              'P.1          基準初期値セットスイッチ
            dinf.smac_b2 = 0             'P.1          比例定数（ｂ2）スケール倍率
        End If
        If VER_NO >= 12 Then                                     '//VER.12:追加
            str = reader.ReadLine()
            dinf.out_wv_type = Val(str)             'P.1          入力波の呼び出し2 　　　 
        Else
            dinf.out_wv_type = 0             'P.1          入力波の呼び出し2 　　　 
        End If
        If VER_NO >= 15 Then                                     '//VER.15:追加
            str = reader.ReadLine()
            dinf.gyaku = Val(str)             'P.1          FLIPの角度　　　 
            str = reader.ReadLine()
            dinf.kaiseki = Val(str)             'P.1          FLIPの角度　　　 
        Else
            dinf.gyaku = 0             'P.1          FLIPの角度　　　 
            dinf.kaiseki = 0             'P.1          FLIPの角度　　　 
        End If
        '//基本条件---------------------------------
        '//構造物条件-------------------------------
        If VER_NO >= 16 Then                                     '//VER.16:追加
            str = reader.ReadLine()
            ' From version 16, tp and tp2 share one comma line. Older files hold tp alone, and tp2
            ' becomes 0.
            sp = str.Split(","c)
            dfil_S.tp = Val(sp(0))             'P.2　　   構造物形式 0=重力式防波堤,1=重力式係船岸,2=矢板式係船岸(控え直杭),3=矢板式係船岸(控え組杭)4=深層混合処理(CDM)
            dfil_S.tp2 = Val(sp(1))             'P.2　　   構造物形式 0=重力式防波堤,1=重力式係船岸,2=矢板式係船岸(控え直杭),3=矢板式係船岸(控え組杭)4=深層混合処理(CDM)
        Else
            str = reader.ReadLine()
            dfil_S.tp = Val(str)             'P.2　　   構造物形式 0=重力式防波堤,1=重力式係船岸,2=矢板式係船岸(控え直杭),3=矢板式係船岸(控え組杭)4=深層混合処理(CDM)
            dfil_S.tp2 = 0             'P.2　　   構造物形式 0=重力式防波堤,1=重力式係船岸,2=矢板式係船岸(控え直杭),3=矢板式係船岸(控え組杭)4=深層混合処理(CDM)
        End If
        ' Version 14 and later hold six comma-separated entries per line for hl, tgb, tgu, mg and
        ' ktg. Versions 4 to 13 hold five and set index 5 below. Older files hold three and set
        ' indices 3 to 5. A line with fewer fields than are indexed raises an error that goes to
        ' Read_Error.
        If VER_NO >= 14 Then                                     '//VER.14:追加 2015.06
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.hl(0) = Val(sp(0))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(1) = Val(sp(1))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(2) = Val(sp(2))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(3) = Val(sp(3))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(4) = Val(sp(4))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(5) = Val(sp(5))        'P.2　　   構造物高さ基礎捨石上天端
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.tgb(0) = Val(sp(0))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(1) = Val(sp(1))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(2) = Val(sp(2))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(3) = Val(sp(3))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(4) = Val(sp(4))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(5) = Val(sp(5))        'P.2          構造物高さ（敷高）捨石下天端
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.tgu(0) = Val(sp(0))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(1) = Val(sp(1))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(2) = Val(sp(2))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(3) = Val(sp(3))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(4) = Val(sp(4))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(5) = Val(sp(5))       'P.2　　    構造物高さ(捨石上天端標高)
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.mg(0) = Val(sp(0))           'P.2　　   基礎捨石幅
            dfil_S.mg(1) = Val(sp(1))           'P.2　　   基礎捨石幅
            dfil_S.mg(2) = Val(sp(2))           'P.2　　   基礎捨石幅
            dfil_S.mg(3) = Val(sp(3))           'P.2　　   基礎捨石幅
            dfil_S.mg(4) = Val(sp(4))           'P.2　　   基礎捨石幅
            dfil_S.mg(5) = Val(sp(5))           'P.2　　   基礎捨石幅
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.ktg(0) = Val(sp(0))          'P.2　　   構造物層厚
            dfil_S.ktg(1) = Val(sp(1))          'P.2　　   構造物層厚
            dfil_S.ktg(2) = Val(sp(2))          'P.2　　   構造物層厚
            dfil_S.ktg(3) = Val(sp(3))          'P.2　　   構造物層厚
            dfil_S.ktg(4) = Val(sp(4))          'P.2　　   構造物層厚
            dfil_S.ktg(5) = Val(sp(5))          'P.2　　   構造物層厚
        ElseIf VER_NO >= 4 Then                                     '//VER.4:追加 2012.04
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.hl(0) = Val(sp(0))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(1) = Val(sp(1))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(2) = Val(sp(2))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(3) = Val(sp(3))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(4) = Val(sp(4))        'P.2　　   構造物高さ基礎捨石上天端
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.tgb(0) = Val(sp(0))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(1) = Val(sp(1))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(2) = Val(sp(2))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(3) = Val(sp(3))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(4) = Val(sp(4))        'P.2          構造物高さ（敷高）捨石下天端
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.tgu(0) = Val(sp(0))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(1) = Val(sp(1))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(2) = Val(sp(2))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(3) = Val(sp(3))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(4) = Val(sp(4))       'P.2　　    構造物高さ(捨石上天端標高)
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.mg(0) = Val(sp(0))           'P.2　　   基礎捨石幅
            dfil_S.mg(1) = Val(sp(1))           'P.2　　   基礎捨石幅
            dfil_S.mg(2) = Val(sp(2))           'P.2　　   基礎捨石幅
            dfil_S.mg(3) = Val(sp(3))           'P.2　　   基礎捨石幅
            dfil_S.mg(4) = Val(sp(4))           'P.2　　   基礎捨石幅
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.ktg(0) = Val(sp(0))          'P.2　　   構造物層厚
            dfil_S.ktg(1) = Val(sp(1))          'P.2　　   構造物層厚
            dfil_S.ktg(2) = Val(sp(2))          'P.2　　   構造物層厚
            dfil_S.ktg(3) = Val(sp(3))          'P.2　　   構造物層厚
            dfil_S.ktg(4) = Val(sp(4))          'P.2　　   構造物層厚
            dfil_S.hl(5) = 0.0                          '//旧バージョン対応
            dfil_S.tgb(5) = 0.0                          '//旧バージョン対応
            dfil_S.tgu(5) = 0.0                          '//旧バージョン対応
            dfil_S.mg(5) = 10.0                          '//旧バージョン対応
            dfil_S.ktg(5) = 1.0                          '//旧バージョン対応
        Else                                                '//VER.4以下
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.hl(0) = Val(sp(0))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(1) = Val(sp(1))        'P.2　　   構造物高さ基礎捨石上天端
            dfil_S.hl(2) = Val(sp(2))        'P.2　　   構造物高さ基礎捨石上天端
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.tgb(0) = Val(sp(0))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(1) = Val(sp(1))        'P.2          構造物高さ（敷高）捨石下天端
            dfil_S.tgb(2) = Val(sp(2))        'P.2          構造物高さ（敷高）捨石下天端
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.tgu(0) = Val(sp(0))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(1) = Val(sp(1))       'P.2　　    構造物高さ(捨石上天端標高)
            dfil_S.tgu(2) = Val(sp(2))       'P.2　　    構造物高さ(捨石上天端標高)
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.mg(0) = Val(sp(0))           'P.2　　   基礎捨石幅
            dfil_S.mg(1) = Val(sp(1))           'P.2　　   基礎捨石幅
            dfil_S.mg(2) = Val(sp(2))           'P.2　　   基礎捨石幅
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_S.ktg(0) = Val(sp(0))          'P.2　　   構造物層厚
            dfil_S.ktg(1) = Val(sp(1))          'P.2　　   構造物層厚
            dfil_S.ktg(2) = Val(sp(2))          'P.2　　   構造物層厚
            dfil_S.hl(3) = 0.0                          '//旧バージョン対応
            dfil_S.tgb(3) = 0.0                          '//旧バージョン対応
            dfil_S.tgu(3) = 0.0                          '//旧バージョン対応
            dfil_S.mg(3) = 20.0                          '//旧バージョン対応
            dfil_S.ktg(3) = 1.0                          '//旧バージョン対応
            dfil_S.hl(4) = 0.0                          '//旧バージョン対応
            dfil_S.tgb(4) = 0.0                          '//旧バージョン対応
            dfil_S.tgu(4) = 0.0                          '//旧バージョン対応
            dfil_S.mg(4) = 20.0                          '//旧バージョン対応
            dfil_S.ktg(4) = 1.0                          '//旧バージョン対応
            dfil_S.hl(5) = 0.0                          '//旧バージョン対応
            dfil_S.tgb(5) = 0.0                          '//旧バージョン対応
            dfil_S.tgu(5) = 0.0                          '//旧バージョン対応
            dfil_S.mg(5) = 10.0                          '//旧バージョン対応
            dfil_S.ktg(5) = 1.0                          '//旧バージョン対応
        End If
        ' From here on, para1 always has six fields and para2 and para3 have five, whatever the
        ' version.
        str = reader.ReadLine()
        dfil_S.mg2 = Val(str)           'P.2　　   捨石幅（下端拡幅部）
        str = reader.ReadLine()
        dfil_S.mm = Val(str)           'P.2　　   断面形状の整理
        str = reader.ReadLine()
        sp = str.Split(","c)
        dfil_S.para1(0) = Val(sp(0))        'P.2　　  パラメータ1
        dfil_S.para1(1) = Val(sp(1))        'P.2　　  パラメータ1
        dfil_S.para1(2) = Val(sp(2))        'P.2　　  パラメータ1
        dfil_S.para1(3) = Val(sp(3))        'P.2　　  パラメータ1
        dfil_S.para1(4) = Val(sp(4))        'P.2　　  パラメータ1
        dfil_S.para1(5) = Val(sp(5))        'P.2　　  パラメータ1
        str = reader.ReadLine()
        sp = str.Split(","c)
        dfil_S.para2(0) = Val(sp(0))        'P.2　　  パラメータ2	
        dfil_S.para2(1) = Val(sp(1))        'P.2　　  パラメータ2	
        dfil_S.para2(2) = Val(sp(2))        'P.2　　  パラメータ2	
        dfil_S.para2(3) = Val(sp(3))        'P.2　　  パラメータ2	
        dfil_S.para2(4) = Val(sp(4))        'P.2　　  パラメータ2	
        str = reader.ReadLine()
        sp = str.Split(","c)
        dfil_S.para3(0) = Val(sp(0))        'P.2       パラメータ3
        dfil_S.para3(1) = Val(sp(1))        'P.2       パラメータ3
        dfil_S.para3(2) = Val(sp(2))        'P.2       パラメータ3
        dfil_S.para3(3) = Val(sp(3))        'P.2       パラメータ3
        dfil_S.para3(4) = Val(sp(4))        'P.2       パラメータ3
        str = reader.ReadLine()
        dfil_S.tg_sw = Val(str)            'P.2　　  提体デフォルト図形スイッチ
        If VER_NO >= 3 Then                 '//VER.3:追加
            str = reader.ReadLine()
            dfil_S.sbs = Val(str)           'P.2　　 SBG壁体影響面積率
            str = reader.ReadLine()
            dfil_S.sbg = Val(str)           'P.2　　 SBG壁体影響面積率
        Else
            dfil_S.sbs = 0.0                    '//旧バージョン対応
            dfil_S.sbg = 0.2                    '//旧バージョン対応
        End If
        If VER_NO >= 13 Then                '//VER.13:追加　2015.06
            str = reader.ReadLine()
            dfil_S.khg = Val(str)           'P.2　　 SBG壁体影響面積率
        Else
            dfil_S.khg = 0.4                    '//旧バージョン対応
        End If

        ' Version 17 adds a switch and two separate area ratios. Older files get 0 for all three.
        If VER_NO >= 17 Then                                     '//VER.17:追加 
            str = reader.ReadLine()
            dfil_S.sbs_sw = Val(str)           'P.2 SBG壁体影響面積率スイッチ 
            str = reader.ReadLine()
            dfil_S.sbs1 = Val(str)           'P.2 SBG壁体影響面積率 捨石
            str = reader.ReadLine()
            dfil_S.sbs2 = Val(str)           'P.2 SBG壁体影響面積率 裏込石
        Else
            dfil_S.sbs_sw = 0                    '//旧バージョン対応
            dfil_S.sbs1 = 0.0                    '//旧バージョン対応
            dfil_S.sbs2 = 0.0                    '//旧バージョン対応
        End If

        If VER_NO >= 14 Then                '//VER.14:追加
            str = reader.ReadLine()
            dfil_S.jb_kc = Val(str)          'P.2　　 地表面沈下量 地震発生まで
            str = reader.ReadLine()
            dfil_S.jb_ks = Val(str)          'P.2　　 地表面沈下量 地震発生中
            str = reader.ReadLine()
            dfil_S.jb_kt = Val(str)          'P.2　　 地表面沈下量 地震発生後
        ElseIf VER_NO >= 4 Then             '//VER.4:追加
            str = reader.ReadLine()
            dfil_S.jb_kc = Val(str)          'P.2　　 地表面沈下量 地震発生まで
            str = reader.ReadLine()
            dfil_S.jb_ks = Val(str)          'P.2　　 地表面沈下量 地震発生中
            dfil_S.jb_kt = 12650             'P.2　　 地表面沈下量 地震発生後
        Else
            dfil_S.jb_kc = 1000.0               '//旧バージョン対応
            dfil_S.jb_ks = 550.0                '//旧バージョン対応
            dfil_S.jb_kt = 12650                '//旧バージョン対応
        End If
        If VER_NO >= 8 Then                 '//VER.8:追加(No.106 2012.08)
            str = reader.ReadLine()
            dfil_S.ddm_sw = Val(str)        'P.2　　   ダイアログ表示　初期値変更　スイッチ
        Else                                '//旧バージョン対応
            dfil_S.ddm_sw = 0                   '//旧バージョン対応
        End If

        '//地震波形条件----------------------------▽
        str = reader.ReadLine()
        dcnt_S.ds = Val(str)            'P.3　　   地盤分割数
        str = reader.ReadLine()
        dcnt_S.ns = Val(str)            'P.3　　   計算点分割数
        str = reader.ReadLine()
        dcnt_S.ms = Val(str)            'P.3　　   スプライン分割数
        str = reader.ReadLine()
        dcnt_S.gs = Val(str)            'P.3　　   地震波形分割数
        str = reader.ReadLine()
        dcnt_S.ws = Val(str)            'P.3　　   ローパス分割数
        str = reader.ReadLine()
        dcnt_S.mms = Val(str)            'P.3　　   防波堤構造タイプ
        str = reader.ReadLine()
        dcnt_S.ggs = Val(str)            'P.3　　   地下水面
        ' mms and ggs are overwritten with fixed values, so the two lines read above never reach
        ' dcnt_S. They are still read to keep the file position. The second case (dcnt_F) keeps
        ' the values from its own file lines.
        dcnt_S.mms = 0                      '//旧バージョン対応
        dcnt_S.ggs = 11                     '//旧形式ファイル対応(P.3　　   地下水面)

        str = reader.ReadLine()
        dcnt_S.tb_ds = Val(str)            'P.13　　  敷高分割数
        str = reader.ReadLine()
        dcnt_S.tu_ds = Val(str)            'P.13　　  敷高分割数


        '----------------------------------------------------
        '  地震波形条件
        '----------------------------------------------------


        For i = 0 To dcnt_S.ds - 1
            str = reader.ReadLine()
            dsou_S(i).hl = Val(str)         'P.4　　  地盤面上天端標高
            str = reader.ReadLine()
            dsou_S(i).ra = Val(str)         'P.4　　  密度
            str = reader.ReadLine()
            dsou_S(i).rs = Val(str)         'P.4　　  密度
            str = reader.ReadLine()
            dsou_S(i).vs = Val(str)         'P.4　　  初期せん断波速度
            str = reader.ReadLine()
            dsou_S(i).mv = Val(str)         'P.4　　  せん断剛性初期低下率
            str = reader.ReadLine()
            dsou_S(i).gs = Val(str)         'P.4     地盤種別
            str = reader.ReadLine()
            dsou_S(i).ar = Val(str)         'P.4　　  粒径
            str = reader.ReadLine()
            dsou_S(i).bt = Val(str)           'P.4　　  透水係数                                     ■Ver22(2019/1/11)
            str = reader.ReadLine()
            dsou_S(i).kk = Val(str)         'P.4     細粒分含有率(FC)
            str = reader.ReadLine()
            dsou_S(i).sb = Val(str)         'P.4     最短排水距離 　                               ■Ver22(2019/1/11)
        Next i

        ' Each tb_ds entry takes two lines, then each tu_ds entry takes two. The counts read above
        ' decide how many lines are consumed.
        For i = 0 To dcnt_S.tb_ds - 1
            str = reader.ReadLine()
            d_tb_S(i).hl = Val(str)            'P.4　　 敷高天端標高
            str = reader.ReadLine()
            d_tb_S(i).vs = Val(str)            'P.4　　 初期せん断波速度
        Next i
        For i = 0 To dcnt_S.tu_ds - 1
            str = reader.ReadLine()
            d_tu_S(i).hl = Val(str)            'P.4　　 敷高天端標高
            str = reader.ReadLine()
            d_tu_S(i).vs = Val(str)            'P.4　　 初期せん断波速度
        Next i

        str = reader.ReadLine()
        detc_S.wl = Val(str)            'P.5　　 水深
        str = reader.ReadLine()
        detc_S.jk = Val(str)            'P.5　　 地震波の選定
        str = reader.ReadLine()
        detc_S.kiban = Val(str)         'P.5　　 基盤地震波摸組み率
        str = reader.ReadLine()
        detc_S.gensui = Val(str)            'P.5　　 地下水面より受け持ち幅
        str = reader.ReadLine()
        detc_S.tihyou = Val(str)            'P.5　　 地表面高さによる補正
        str = reader.ReadLine()
        detc_S.tsw = Val(str)            'P.5　　 地表面高の計算選択スイッチ
        ' VER_NO > 1 means version 2 and later.
        If VER_NO > 1 Then                                     '//VER.2:追加
            str = reader.ReadLine()
            detc_S.hosei_jatu = Val(str)            'P.5　　 地下水による補正をしない範囲
        Else
            detc_S.hosei_jatu = 0.0                 '//旧バージョン対応
        End If

        ' Each of the ns calculation points takes five lines.
        For i = 0 To dcnt_S.ns - 1
            str = reader.ReadLine()
            deki_S(i).snd = Val(str)            'P.6　　 粘着力
            str = reader.ReadLine()
            deki_S(i).nti = Val(str)            'P.6　　 摩擦角
            str = reader.ReadLine()
            deki_S(i).sg = Val(str)             'P.6　　 内部摩擦角初期値
            str = reader.ReadLine()
            deki_S(i).ip = Val(str)             'P.6　　 内部減衰（逸散角）
            str = reader.ReadLine()
            deki_S(i).esw = Val(str)            'P.6　　 液状化検討スイッチ
        Next i
        ' ReDim gives indices 0 to ws, one more than the loop below fills, so the last element
        ' stays 0. Any earlier dat contents are discarded.
        ReDim dwav_S.dat(dcnt_S.ws)
        str = reader.ReadLine()
        ' Only leading and trailing double quotes are removed; quotes inside the title stay.
        dwav_S.title = str.Trim("""")               'P.7　　 地震波形タイトル
        str = reader.ReadLine()
        dwav_S.tim = Val(str)           'P.7　　 計算時間
        str = reader.ReadLine()
        dwav_S.nha = Val(str)           'P.7     データ数 
        str = reader.ReadLine()
        dwav_S.max = Val(str)           'P.7　　 最大加速度
        str = reader.ReadLine()
        dwav_S.max_sw = Val(str)            'P.7　　 最大加速度入力選択スイッチ
        str = reader.ReadLine()
        dwav_S.max_wav = Val(str)           '地震計測波の最大加速度
        str = reader.ReadLine()
        dwav_S.max_tim = Val(str)           '地震計測波の計測時間

        For i = 0 To dcnt_S.ws - 1
            str = reader.ReadLine()
            dwav_S.dat(i) = Val(str)            'P.7　　 地震波形データ
        Next i
        ' Version 5 and later store ten wave sets. Older files store six and leave doms(6) to
        ' doms(9) as they were. Each set has a title line, a count ms, then ms lines of three
        ' comma-separated values. An ms of 0 reads no value lines.
        If VER_NO >= 5 Then                                     '//VER.5:追加
            For j = 0 To 9
                str = reader.ReadLine()
                doms(j).title = str.Trim(""""c)        'P.7　　 地震波形タイトル
                str = reader.ReadLine()
                doms(j).ms = Val(str)           'P.7　　 経過時間
                For i = 0 To doms(j).ms - 1
                    str = reader.ReadLine()
                    sp = str.Split(","c)
                    doms(j).hz(i) = Val(sp(0))     'P.7　　 待ち時間
                    doms(j).st(i) = Val(sp(1))           'P.7　　 計算時間間隔
                    doms(j).gt(i) = Val(sp(2))           'P.7　　 地震計測波時間間隔
                Next i
            Next j
        Else
            For j = 0 To 5
                ' Version 0 files have no title line. The title becomes オリジナル followed by 1 to 6.
                If VER_NO > 0 Then                                     '//VER.1.0:追加 2012.09
                    str = reader.ReadLine()
                    doms(j).title = str.Trim(""""c)        'P.7　　 地震波形タイトル
                Else
                    doms(j).title = "オリジナル" & Format(j + 1, "")
                End If
                str = reader.ReadLine()
                doms(j).ms = Val(str)           'P.7　　 経過時間
                For i = 0 To doms(j).ms - 1
                    str = reader.ReadLine()
                    sp = str.Split(","c)
                    doms(j).hz(i) = Val(sp(0))     'P.7　　 待ち時間
                    doms(j).st(i) = Val(sp(1))           'P.7　　 計算時間間隔
                    doms(j).gt(i) = Val(sp(2))           'P.7　　 地震計測波時間間隔
                Next i
            Next j
        End If

        '//地震波形条件----------------------------△
        If VER_NO > 2 Then                                     '//VER.3:追加 2012.04
            '//構造物条件-------------------------------
            If VER_NO >= 16 Then                                    '//VER.16:追加
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.tp = Val(sp(0))            'P.2　　   構造物形式
                dfil_F.tp2 = Val(sp(1))            'P.2　　   構造物形式
            Else
                str = reader.ReadLine()
                dfil_F.tp = Val(str)            'P.2　　   構造物形式
                dfil_F.tp2 = 0            'P.2　　   構造物形式
            End If
            If VER_NO >= 14 Then                                     '//VER.14:追加 2015.06
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.hl(0) = Val(sp(0))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(1) = Val(sp(1))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(2) = Val(sp(2))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(3) = Val(sp(3))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(4) = Val(sp(4))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(5) = Val(sp(5))             'P.2　　   構造物高さ基礎捨石上天端
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.tgb(0) = Val(sp(0))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(1) = Val(sp(1))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(2) = Val(sp(2))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(3) = Val(sp(3))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(4) = Val(sp(4))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(5) = Val(sp(5))            'P.2　　   構造物高さ基礎捨石下天端
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.tgu(0) = Val(sp(0))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(1) = Val(sp(1))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(2) = Val(sp(2))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(3) = Val(sp(3))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(4) = Val(sp(4))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(5) = Val(sp(5))           'P.2　　    構造物高さ(捨石上天端標高)
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.mg(0) = Val(sp(0))            'P.2　　   基礎捨石幅
                dfil_F.mg(1) = Val(sp(1))            'P.2　　   基礎捨石幅
                dfil_F.mg(2) = Val(sp(2))            'P.2　　   基礎捨石幅
                dfil_F.mg(3) = Val(sp(3))            'P.2　　   基礎捨石幅
                dfil_F.mg(4) = Val(sp(4))            'P.2　　   基礎捨石幅
                dfil_F.mg(5) = Val(sp(5))            'P.2　　   基礎捨石幅
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.ktg(0) = Val(sp(0))           'P.2　　   構造物層厚
                dfil_F.ktg(1) = Val(sp(1))           'P.2　　   構造物層厚
                dfil_F.ktg(2) = Val(sp(2))           'P.2　　   構造物層厚
                dfil_F.ktg(3) = Val(sp(3))           'P.2　　   構造物層厚
                dfil_F.ktg(4) = Val(sp(4))           'P.2　　   構造物層厚
                dfil_F.ktg(5) = Val(sp(5))           'P.2　　   構造物層厚
            ElseIf VER_NO >= 4 Then                                     '//VER.4:追加 2012.04
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.hl(0) = Val(sp(0))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(1) = Val(sp(1))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(2) = Val(sp(2))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(3) = Val(sp(3))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(4) = Val(sp(4))             'P.2　　   構造物高さ基礎捨石上天端
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.tgb(0) = Val(sp(0))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(1) = Val(sp(1))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(2) = Val(sp(2))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(3) = Val(sp(3))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(4) = Val(sp(4))            'P.2　　   構造物高さ基礎捨石下天端
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.tgu(0) = Val(sp(0))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(1) = Val(sp(1))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(2) = Val(sp(2))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(3) = Val(sp(3))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(4) = Val(sp(4))           'P.2　　    構造物高さ(捨石上天端標高)
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.mg(0) = Val(sp(0))            'P.2　　   基礎捨石幅
                dfil_F.mg(1) = Val(sp(1))            'P.2　　   基礎捨石幅
                dfil_F.mg(2) = Val(sp(2))            'P.2　　   基礎捨石幅
                dfil_F.mg(3) = Val(sp(3))            'P.2　　   基礎捨石幅
                dfil_F.mg(4) = Val(sp(4))            'P.2　　   基礎捨石幅
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.ktg(0) = Val(sp(0))           'P.2　　   構造物層厚
                dfil_F.ktg(1) = Val(sp(1))           'P.2　　   構造物層厚
                dfil_F.ktg(2) = Val(sp(2))           'P.2　　   構造物層厚
                dfil_F.ktg(3) = Val(sp(3))           'P.2　　   構造物層厚
                dfil_F.ktg(4) = Val(sp(4))           'P.2　　   構造物層厚
                dfil_F.hl(5) = 0.0                          '//旧バージョン対応
                dfil_F.tgb(5) = 0.0                          '//旧バージョン対応
                dfil_F.tgu(5) = 0.0                          '//旧バージョン対応
                dfil_F.mg(5) = 10.0                          '//旧バージョン対応
                dfil_F.ktg(5) = 1.0                          '//旧バージョン対応
            Else                                                '//VER.3
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.hl(0) = Val(sp(0))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(1) = Val(sp(1))             'P.2　　   構造物高さ基礎捨石上天端
                dfil_F.hl(2) = Val(sp(2))             'P.2　　   構造物高さ基礎捨石上天端
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.tgb(0) = Val(sp(0))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(1) = Val(sp(1))            'P.2　　   構造物高さ基礎捨石下天端
                dfil_F.tgb(2) = Val(sp(2))            'P.2　　   構造物高さ基礎捨石下天端
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.tgu(0) = Val(sp(0))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(1) = Val(sp(1))           'P.2　　    構造物高さ(捨石上天端標高)
                dfil_F.tgu(2) = Val(sp(2))           'P.2　　    構造物高さ(捨石上天端標高)
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.mg(0) = Val(sp(0))            'P.2　　   基礎捨石幅
                dfil_F.mg(1) = Val(sp(1))            'P.2　　   基礎捨石幅
                dfil_F.mg(2) = Val(sp(2))            'P.2　　   基礎捨石幅
                str = reader.ReadLine()
                sp = str.Split(","c)
                dfil_F.ktg(0) = Val(sp(0))           'P.2　　   構造物層厚
                dfil_F.ktg(1) = Val(sp(1))           'P.2　　   構造物層厚
                dfil_F.ktg(2) = Val(sp(2))           'P.2　　   構造物層厚
                dfil_F.hl(3) = 0.0                          '//旧バージョン対応
                dfil_F.tgb(3) = 0.0                          '//旧バージョン対応
                dfil_F.tgu(3) = 0.0                          '//旧バージョン対応
                dfil_F.mg(3) = 20.0                          '//旧バージョン対応
                dfil_F.ktg(3) = 1.0                          '//旧バージョン対応
                dfil_F.hl(4) = 0.0                          '//旧バージョン対応
                dfil_F.tgb(4) = 0.0                          '//旧バージョン対応
                dfil_F.tgu(4) = 0.0                          '//旧バージョン対応
                dfil_F.mg(4) = 20.0                          '//旧バージョン対応
                dfil_F.ktg(4) = 1.0                          '//旧バージョン対応
                dfil_F.hl(5) = 0.0                          '//旧バージョン対応
                dfil_F.tgb(5) = 0.0                          '//旧バージョン対応
                dfil_F.tgu(5) = 0.0                          '//旧バージョン対応
                dfil_F.mg(5) = 10.0                          '//旧バージョン対応
                dfil_F.ktg(5) = 1.0                          '//旧バージョン対応
            End If
            str = reader.ReadLine()
            dfil_F.mg2 = Val(str)            'P.2　　   捨石幅（下端拡幅部）
            str = reader.ReadLine()
            dfil_F.mm = Val(str)            'P.2　　   断面形状の整理
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_F.para1(0) = Val(sp(0))           'P.2　　  パラメータ1
            dfil_F.para1(1) = Val(sp(1))           'P.2　　  パラメータ1
            dfil_F.para1(2) = Val(sp(2))           'P.2　　  パラメータ1
            dfil_F.para1(3) = Val(sp(3))           'P.2　　  パラメータ1
            dfil_F.para1(4) = Val(sp(4))           'P.2　　  パラメータ1
            dfil_F.para1(5) = Val(sp(5))           'P.2　　  パラメータ1
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_F.para2(0) = Val(sp(0))           'P.2　　  パラメータ2	
            dfil_F.para2(1) = Val(sp(1))           'P.2　　  パラメータ2	
            dfil_F.para2(2) = Val(sp(2))           'P.2　　  パラメータ2	
            dfil_F.para2(3) = Val(sp(3))           'P.2　　  パラメータ2	
            dfil_F.para2(4) = Val(sp(4))           'P.2　　  パラメータ2	
            str = reader.ReadLine()
            sp = str.Split(","c)
            dfil_F.para3(0) = Val(sp(0))           'P.2       パラメータ3
            dfil_F.para3(1) = Val(sp(1))           'P.2       パラメータ3
            dfil_F.para3(2) = Val(sp(2))           'P.2       パラメータ3
            dfil_F.para3(3) = Val(sp(3))           'P.2       パラメータ3
            dfil_F.para3(4) = Val(sp(4))           'P.2       パラメータ3
            str = reader.ReadLine()
            dfil_F.tg_sw = Val(str)               'P.2　　  提体デフォルト図形スイッチ

            If VER_NO >= 3 Then                 '//VER.3:追加
                str = reader.ReadLine()
                dfil_F.sbs = Val(str)               'P.2　　  SBG壁体影響面積率
                str = reader.ReadLine()
                dfil_F.sbg = Val(str)               'P.2　　  SBG壁体影響面積率
            Else
                dfil_F.sbs = 0.0                    '//旧バージョン対応
                dfil_F.sbg = 0.2                    '//旧バージョン対応
            End If

            If VER_NO >= 13 Then                '//VER.13:追加　2015.06
                str = reader.ReadLine()
                dfil_F.khg = Val(str)           'P.2　　 SBG壁体影響面積率
            Else
                dfil_F.khg = 0.4                    '//旧バージョン対応
            End If
            If VER_NO >= 17 Then                '//VER.17:追加
                str = reader.ReadLine()
                dfil_F.sbs_sw = Val(str)           'P.2　　 SBG壁体影響面積率
                str = reader.ReadLine()
                dfil_F.sbs1 = Val(str)           'P.2　　 SBG壁体影響面積率
                str = reader.ReadLine()
                dfil_F.sbs2 = Val(str)           'P.2　　 SBG壁体影響面積率
            Else
                dfil_F.sbs_sw = 0                   '//旧バージョン対応
                dfil_F.sbs1 = 0.0                   '//旧バージョン対応
                dfil_F.sbs2 = 0.0                   '//旧バージョン対応
            End If

            If VER_NO >= 14 Then           '//VER.14:追加
                str = reader.ReadLine()
                dfil_F.jb_kc = Val(str)          'P.2　　 地表面沈下量 地震発生まで
                str = reader.ReadLine()
                dfil_F.jb_ks = Val(str)          'P.2　　 地表面沈下量 地震発生中
                str = reader.ReadLine()
                dfil_F.jb_kt = Val(str)          'P.2　　 地表面沈下量 地震発生後
            ElseIf VER_NO >= 4 Then         '//VER.4:追加
                str = reader.ReadLine()
                dfil_F.jb_kc = Val(str)          'P.2　　 地表面沈下量 地震発生まで
                str = reader.ReadLine()
                dfil_F.jb_ks = Val(str)          'P.2　　 地表面沈下量 地震発生中
                dfil_F.jb_kt = 12650        'P.2　　 地表面沈下量 地震発生後
            Else                            '//旧バージョン対応
                dfil_F.jb_kc = 1000.0           '//旧バージョン対応
                dfil_F.jb_ks = 550.0            '//旧バージョン対応
                dfil_F.jb_kt = 12650            '//旧バージョン対応
            End If

            If VER_NO >= 8 Then                 '//VER.8:追加(No.106 2012.08)
                str = reader.ReadLine()
                dfil_F.ddm_sw = Val(str)            'P.2　　   ダイアログ表示　初期値変更　スイッチ
            Else                                '//旧バージョン対応
                dfil_F.ddm_sw = 0                   '//旧バージョン対応
            End If
            ' The main screen labels follow the second case, not the first. Type numbers outside
            ' the listed ones leave Lbl_0601 as it was. Type 11 hides Txt_0603 and Btn_0614, and
            ' no branch here shows them again.
            If dfil_F.tp = 0 Then
                Form1.Lbl_0601.Text = "重力式防波堤"
            ElseIf dfil_F.tp = 1 Then
                ' For type 1, ddm_sw chooses between the plain label and the 桟橋土留部 variant.
                If dfil_F.ddm_sw = 0 Then
                    Form1.Lbl_0601.Text = "重力式係船岸"
                Else
                    Form1.Lbl_0601.Text = "重力式係船岸(桟橋土留部)"
                End If
            ElseIf dfil_F.tp = 2 Then
                Form1.Lbl_0601.Text = "矢板式係船岸(控え直杭)"
            ElseIf dfil_F.tp = 3 Then
                Form1.Lbl_0601.Text = "矢板式係船岸(控え組杭)"
            ElseIf dfil_F.tp = 6 Then
                Form1.Lbl_0601.Text = "横桟橋"
            ElseIf dfil_F.tp = 7 Then
                Form1.Lbl_0601.Text = "自立矢板式係船岸(C型地盤)"
            ElseIf dfil_F.tp = 8 Then
                Form1.Lbl_0601.Text = "自立矢板式係船岸(S型地盤)"
            ElseIf dfil_F.tp = 9 Then
                Form1.Lbl_0601.Text = "二重矢板式係船岸"
            ElseIf dfil_F.tp = 10 Then
                Form1.Lbl_0601.Text = "漁港：重力式係船岸"
            ElseIf dfil_F.tp = 11 Then
                Form1.Lbl_0601.Text = "漁港：一般構造物"
                Form1.Txt_0603.Visible = False
                Form1.Btn_0614.Visible = False
            ElseIf dfil_F.tp = 12 Then
                Form1.Lbl_0601.Text = "胸壁"
            ElseIf dfil_F.tp = 13 Then
                Form1.Lbl_0601.Text = "根入を有するセル式係船岸"
            End If
            ' Type 4 has no branch in the chain above, so its label is set only here. Every other
            ' type hides the extra seismic coefficient boxes and gets the single label on
            ' Lbl_0605.
            If dfil_F.tp = 4 Then
                Form1.Lbl_0601.Text = "深層混合処理(CDM工法)"
                Form1.Txt_0605.Visible = True
                Form1.Txt_0606.Visible = True
                Form1.Lbl_0606.Visible = True
                Form1.Lbl_0607.Visible = True
                Form1.Lbl_0605.Text = "土圧算定用震度"
                Form1.Lbl_0606.Text = "本体工作用震度"
                Form1.Lbl_0607.Text = "改良体作用震度"
            Else
                Form1.Txt_0605.Visible = False
                Form1.Txt_0606.Visible = False
                Form1.Lbl_0605.Text = "照査用設計震度"
                Form1.Lbl_0606.Visible = False
                Form1.Lbl_0607.Visible = False
            End If


            '//地震波形条件----------------------------▽
            str = reader.ReadLine()
            dcnt_F.ds = Val(str)            'P.3　　   地盤分割数
            str = reader.ReadLine()
            dcnt_F.ns = Val(str)            'P.3　　   計算点分割数
            str = reader.ReadLine()
            dcnt_F.ms = Val(str)            'P.3　　   スプライン分割数
            str = reader.ReadLine()
            dcnt_F.gs = Val(str)            'P.3　　   地震波形分割数
            str = reader.ReadLine()
            dcnt_F.ws = Val(str)            'P.3　　   ローパス分割数
            str = reader.ReadLine()
            dcnt_F.mms = Val(str)            'P.3　　   防波堤構造タイプ
            str = reader.ReadLine()
            dcnt_F.ggs = Val(str)            'P.3　　   地下水面
            str = reader.ReadLine()
            dcnt_F.tb_ds = Val(str)            'P.13　　  敷高分割数
            str = reader.ReadLine()
            dcnt_F.tu_ds = Val(str)            'P.13　　  敷高分割数
            For i = 0 To dcnt_F.ds - 1
                str = reader.ReadLine()
                dsou_F(i).hl = Val(str)         'P.4　　  地盤面上天端標高
                str = reader.ReadLine()
                dsou_F(i).ra = Val(str)         'P.4　　  密度
                str = reader.ReadLine()
                dsou_F(i).rs = Val(str)         'P.4　　  密度
                str = reader.ReadLine()
                dsou_F(i).vs = Val(str)         'P.4　　  初期せん断波速度
                str = reader.ReadLine()
                dsou_F(i).mv = Val(str)         'P.4　　  せん断剛性初期低下率
                str = reader.ReadLine()
                dsou_F(i).gs = Val(str)         'P.4     地盤種別
                str = reader.ReadLine()
                dsou_F(i).ar = Val(str)         'P.4　　  粒径
                str = reader.ReadLine()
                dsou_F(i).bt = Val(str)           'P.4　　  透水係数                                     ■Ver22(2019/1/11)
                str = reader.ReadLine()
                dsou_F(i).kk = Val(str)         'P.4     細粒分含有率(FC)
                str = reader.ReadLine()
                dsou_F(i).sb = Val(str)         'P.4　　 最短排水距離　　　　                             ■Ver22(2019/1/11)
            Next i
            For i = 0 To dcnt_F.tb_ds - 1
                str = reader.ReadLine()
                d_tb_F(i).hl = Val(str)            'P.4　　 敷高天端標高
                str = reader.ReadLine()
                d_tb_F(i).vs = Val(str)            'P.4　　 初期せん断波速度
            Next i
            For i = 0 To dcnt_F.tu_ds - 1
                str = reader.ReadLine()
                d_tu_F(i).hl = Val(str)            'P.4　　 敷高天端標高
                str = reader.ReadLine()
                d_tu_F(i).vs = Val(str)            'P.4　　 初期せん断波速度
            Next i
            str = reader.ReadLine()
            detc_F.wl = Val(str)            'P.5　　 水深
            str = reader.ReadLine()
            detc_F.jk = Val(str)            'P.5　　 地震波の選定
            str = reader.ReadLine()
            detc_F.kiban = Val(str)         'P.5　　 基盤地震波摸組み率
            str = reader.ReadLine()
            detc_F.gensui = Val(str)            'P.5　　 地下水面より受け持ち幅
            str = reader.ReadLine()
            detc_F.tihyou = Val(str)            'P.5　　 地表面高さによる補正
            str = reader.ReadLine()
            detc_F.tsw = Val(str)            'P.5　　 地表面高の計算選択スイッチ
            ' Within this block the version is at least 3, so hosei_jatu is always present for the
            ' second case.
            str = reader.ReadLine()
            detc_F.hosei_jatu = Val(str)            'P.5　　 地下水による補正をしない範囲
            For i = 0 To dcnt_F.ns - 1
                str = reader.ReadLine()
                deki_F(i).snd = Val(str)            'P.6　　 粘着力
                str = reader.ReadLine()
                deki_F(i).nti = Val(str)            'P.6　　 摩擦角
                str = reader.ReadLine()
                deki_F(i).sg = Val(str)             'P.6　　 内部摩擦角初期値
                str = reader.ReadLine()
                deki_F(i).ip = Val(str)                  'P.6　　 内部減衰（逸散角）
                str = reader.ReadLine()
                deki_F(i).esw = Val(str)            'P.6　　 液状化検討スイッチ
            Next i
            ReDim dwav_F.dat(dcnt_F.ws)
            str = reader.ReadLine()
            dwav_F.title = str.Trim("""")               'P.7　　 地震波形タイトル
            str = reader.ReadLine()
            dwav_F.tim = Val(str)           'P.7　　 計算時間
            str = reader.ReadLine()
            dwav_F.nha = Val(str)           'P.7     データ数 
            str = reader.ReadLine()
            dwav_F.max = Val(str)           'P.7　　 最大加速度
            str = reader.ReadLine()
            dwav_F.max_sw = Val(str)            'P.7　　 最大加速度入力選択スイッチ
            str = reader.ReadLine()
            dwav_F.max_wav = Val(str)           '地震計測波の最大加速度
            str = reader.ReadLine()
            dwav_F.max_tim = Val(str)           '地震計測波の計測時間
            For i = 0 To dcnt_F.ws - 1
                str = reader.ReadLine()
                dwav_F.dat(i) = Val(str)            'P.7　　 地震波形データ
            Next i
            '//地震波形条件----------------------------△
            '//FLIP解析条件---------------------------▽
            str = reader.ReadLine()
            sp = str.Split(","c)
            FLIP_WAVE(0) = Val(sp(0))           'P.7　　 計算時間タイトル
            FLIP_WAVE(1) = Val(sp(1))           'P.7　　 計算時間
            FLIP_WAVE(2) = Val(sp(2))           'P.7　　 データ数 
            ' max_sw 0 shows the measured wave's peak (max_wav); any other value shows the entered
            ' peak (max).
            If dwav_F.max_sw = 0 Then
                Form1.Txt_0601.Text = Format(dwav_F.max_wav, "")
            Else
                Form1.Txt_0601.Text = Format(dwav_F.max, "")
            End If

            ' Each array gets ds + 1 elements and is cleared, and the loop below fills 0 to ds -
            ' 1. Each layer is one line of seven comma-separated values.
            ReDim flip.pra1(dcnt_F.ds)          'P.8　　 節点間隔１
            ReDim flip.pra2(dcnt_F.ds)          'P.8　　 節点間隔２	
            ReDim flip.pra3(dcnt_F.ds)          'P.8　　 節点間隔３
            ReDim flip.pra4(dcnt_F.ds)          'P.8　　 総節点数
            ReDim flip.pra5(dcnt_F.ds)          'P.8　　 メッシュ番号
            ReDim flip.pra6(dcnt_F.ds)          'P.8　　 ｶｯﾄ番号
            ReDim flip.pra7(dcnt_F.ds)          'P.8　　 周波数
            str = reader.ReadLine()
            ' Surrounding double quotes are removed from the file name, as for the wave titles.
            flip.file_name = str.Trim("""")       'P.8　　 ファイル名
            '深層混合処理対応 2013
            For i = 0 To dcnt_F.ds - 1
                str = reader.ReadLine()
                sp = str.Split(","c)
                flip.pra1(i) = Val(sp(0))          'P.8　　 節点間隔１
                flip.pra2(i) = Val(sp(1))          'P.8　　 節点間隔２	
                flip.pra3(i) = Val(sp(2))          'P.8　　 節点間隔３
                flip.pra4(i) = Val(sp(3))          'P.8　　 総節点数
                flip.pra5(i) = Val(sp(4))          'P.8　　 メッシュ番号
                flip.pra6(i) = Val(sp(5))          'P.8　　 ｶｯﾄ番号
                flip.pra7(i) = Val(sp(6))          'P.8　　 周波数
            Next i

            Dim cnt As Integer, jj As Integer
            Dim lx(), ly() As Double
            Dim max_ds As Integer

            cnt = dcnt_F.ds
            ' jj is the number of raw lines that follow. They are copied verbatim to FLIP_CAL.dat
            ' under DYN_PATH, replacing any earlier contents. With jj 0 nothing is written, and
            ' mslv_F and dsou_cnt_F keep their previous values.
            str = reader.ReadLine()
            jj = Val(str)
            If jj > 0 Then
                wriw = My.Computer.FileSystem.OpenTextFileWriter(DYN_PATH & "\FLIP解析\FLIP_CAL.dat", False, System.Text.Encoding.GetEncoding("shift_jis"))     '//Add 2015.12
                For i = 0 To jj - 1
                    str = reader.ReadLine()
                    wriw.WriteLine(str)                                                                                                                         '//Add 2015.12
                Next i
                wriw.Close()                                                                                                                                    '//Add 2015.12

                ReDim lx(200) : ReDim ly(200)
                Dim f As String, ss As String
                ' The copied lines are read back. Everything up to and including the first line
                ' starting with COOR is skipped.
                wr = My.Computer.FileSystem.OpenTextFileReader(DYN_PATH & "\FLIP解析\FLIP_CAL.dat", System.Text.Encoding.GetEncoding("shift_jis"))      '//Change 2015.12
                Do While wr.EndOfStream = False
                    str = wr.ReadLine()
                    f = str
                    ss = Mid(f, 1, 4)
                    If ss = "COOR" Then Exit Do
                Loop
                ' Node lines are fixed-width, and Mid is 1-based: columns 1 to 5 hold the node
                ' number, 11 to 20 hold x, and 21 to 30 hold y. The loop stops at an empty line or
                ' at the end of the file. A node number above 200 exceeds lx and ly and raises an
                ' error that goes to Read_Error.
                Do While wr.EndOfStream = False
                    str = wr.ReadLine()
                    f = str
                    ss = Mid(f, 1, 5)
                    If ss = "" Then Exit Do
                    i = Val(ss)
                    lx(i) = Val(Mid(f, 11, 10))
                    ly(i) = Val(Mid(f, 21, 10))   '節点座標y
                Loop
                wr.Close()
                ' i holds the node number on the last line read, not a count of lines. Half of it
                ' is used. With a last node of 40, max_ds is 19, mslv_F(0) to mslv_F(19) get ly(1)
                ' to ly(20), and dsou_cnt_F becomes 20.
                max_ds = i * 0.5 - 1

                For j = 0 To max_ds
                    mslv_F(j) = ly(j + 1)
                Next j
                dsou_cnt_F = i * 0.5
            End If

        End If
        reader.Close()

        ' Only the first case (_S) is copied into the working set; the second case stays in the _F
        ' records. Entries past the counts tb_ds, tu_ds, ds and ns keep their earlier contents.
        dcnt = dcnt_S
        dfil = dfil_S
        For i = 0 To dcnt.tb_ds - 1
            d_tb(i) = d_tb_S(i)
        Next i
        For i = 0 To dcnt.tu_ds - 1
            d_tu(i) = d_tu_S(i)
        Next i
        detc = detc_S
        For i = 0 To dcnt.ds - 1
            dsou(i) = dsou_S(i)
        Next i
        For i = 0 To dcnt.ns - 1
            deki(i) = deki_S(i)
        Next i
        '
        '波形テンポラリの型を準備する
        '
        ReDim dwav.dat(dcnt.ws)
        dwav = dwav_S
        '//********************************************************************************************************************************
        Exit Sub
' Any runtime error after the On Error statement ends up here. That includes a missing file, a
' comma line with too few fields, a count larger than its array, or the end of the file reached
' before a comma line. The user sees only this message. The working set (dcnt, dfil, dsou and the
' rest) is not refreshed, because that copy runs only after the whole file has been read. The _S
' and _F records keep whatever was read before the failure.
Read_Error:
        If wriw IsNot Nothing Then wriw.Close()
        If wr IsNot Nothing Then wr.Close()
        If reader IsNot Nothing Then reader.Close()
        MsgBox("条件ﾌｧｲﾙ(.DYN)が読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
    End Sub
End Module
