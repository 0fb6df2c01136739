' Holds the analysis program's shared global state: application and registry-style constants, path
' buffers, record variables and fixed-size arrays that other modules and forms read and write
' directly, most of them in plain, _S and _F variants. input_data resets that state to defaults,
' shows the rounding settings read from marume.dat in the DYN_PATH folder on Form1, deletes the
' previous run's work files in that folder, and then calls input_data_F. It depends on DYN_PATH
' being set first, because it changes the current drive and directory to that path and then uses
' only relative file names.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileSystem
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Environment
Imports System.Text

Partial Module Module1
    Public Const ThisApp As String = "Wdyn_xx3"
    Public Const ThisAppWeb As String = "Wdyn_xxx"
    Public Const ThisKey As String = "Recent Files"
    '処理プログラムのバージョン表示
    Public DYN_PATH As String              'パス　格納バッファー
    Public DYN_FILE As String              'パス　格納バッファー
    Public DYN_DATA_PATH As String         'データ用パス　格納バッファー
    Public DYN_OPEN_PATH As String      'データ用パス　格納バッファー
    Public VER_NO As Integer               'データバージョン格納バッファー

    Public SystemVer As String

    Public ProgramNum As Long
    Public ProgramNum_old As Long
    Public FLIPNAVI As Integer

    Public Expiry As FrmExpiry
    Public CmdLine As String
    Public DATA_MODE As Boolean = True     '作業中のデータが等価線形のデータのとき True

    Public dinf As dyn_inf
    Public dfil As dyn_fil
    Public dfil_S As dyn_fil
    Public dfil_F As dyn_fil
    Public detc As dyn_etc
    Public detc_S As dyn_etc
    Public detc_F As dyn_etc

    Public Const STILL_ACTIVE = 259
    Public Const PAI As Double = 3.14159265358979

    ''' <summary>
    ''' Each array declared with D_DTS as its upper bound has 101 slots, indexes 0 through 100, and
    ''' the reset loops in input_data run over that full range.
    ''' </summary>
    Public Const D_DTS As Integer = 100    'データ数 XX 桁あふれしたときここを書き換える
    Public dsou_cnt As Integer

    Public dsou_cnt_F As Integer

    '観測点・データ数
    Public dcnt As dyn_cnt
    Public dcnt_S As dyn_cnt
    Public dcnt_F As dyn_cnt

    '解析終了後も残す値（ソースデータ）
    Public dsou(D_DTS) As dyn_sou
    Public dsou_S(D_DTS) As dyn_sou
    Public dsou_F(D_DTS) As dyn_sou

    '解析終了後も残す値（ばね系データ）
    Public d_tb(D_DTS) As dyn_tub
    Public d_tb_S(D_DTS) As dyn_tub
    Public d_tb_F(D_DTS) As dyn_tub

    Public d_tu(D_DTS) As dyn_tub

    Public d_tu_S(D_DTS) As dyn_tub

    Public d_tu_F(D_DTS) As dyn_tub

    '解析終了後も残す値（地盤物性値）
    Public deki(D_DTS) As dyn_eki
    Public deki_S(D_DTS) As dyn_eki
    Public deki_F(D_DTS) As dyn_eki

    '地震波形データ
    Public twav As tyn_wav
    Public twav_S As tyn_wav
    Public twav_F As tyn_wav

    '地震波形データ
    Public dwav As dyn_wav
    Public dwav_S As dyn_wav
    Public dwav_F As dyn_wav
    Public dwav_NS As dyn_wav
    Public dwav_EW As dyn_wav
    Public dwav_AS As dyn_wav

    ''' <summary>
    ''' Declared with upper bound 10, so it has 11 slots, but input_data only resets indexes 0
    ''' through 9 and leaves index 10 as it is.
    ''' </summary>
    Public doms(10) As dyn_oms

    '伝達関数解析用　グラフ関連項目
    Public dacs As dyn_acs

    '応答スペクトル項目
    Public dafs As dyn_afs
    Public dafs_S As dyn_afs
    Public dafs_F As dyn_afs

    Public flip As dyn_flp
    Public FLIP_WAV_ERR As Boolean

    Public soeplv(D_DTS) As Double
    Public hizumi(D_DTS) As Double
    Public syusoku(D_DTS) As Double
    Public zheni(D_DTS) As Double
    Public sheni(D_DTS) As Double
    Public ksokudo(D_DTS) As Double
    Public sendan(D_DTS) As Double
    Public gousei0(D_DTS) As Double
    Public gousei1(D_DTS) As Double
    Public gensui(D_DTS) As Double
    Public ksokudo_F(D_DTS) As Double
    Public hizumi_F(D_DTS) As Double
    Public sendan_F(D_DTS) As Double
    ''' <summary>
    ''' This two-dimensional array holds 101 × 32769 = 3,309,669 Doubles, about 26.5 MB at 8 bytes
    ''' each, and it is allocated with the module rather than on demand.
    ''' </summary>
    Public ssendan_F(D_DTS, 32768) As Double
    ''' <summary>
    ''' These three arrays use a fixed upper bound of 200, giving 201 slots, and do not follow
    ''' D_DTS.
    ''' </summary>
    Public sokudo_F(200) As Double
    Public sheni_F(200) As Double
    Public mslv_F(200) As Double

    '半地盤流体選択時の中間データ用(hlはずらし）　090710
    Public trans1(1) As Double
    Public trans2(1) As Double

    'オリジナル波形　090713
    Public FLIP_WAVE(3) As Double

    ''' <summary>
    ''' Returns the working data to its initial state before a new case is entered or loaded. Sw = 1
    ''' also clears the wave file name and title labels on Form1, while any other value resets only
    ''' the data. The order of steps matters: defaults are set first, then the folder is changed,
    ''' marume.dat is read and the labels are updated, the arrays are reset, the old files are
    ''' deleted, and finally input_data_F runs.
    ''' </summary>
    Public Sub input_data(ByVal Sw As Integer)
        ' Turns the filter switch off on the form so that no previous filter setting carries over
        ' into the fresh data.
        My.Forms.Form1.FILTER_SW = False
        dinf.df = ""
        dinf.dt(0) = 0
        dinf.dt(1) = 0
        dinf.dt(2) = 0
        dinf.tm(0) = 0
        dinf.tm(1) = 0
        dinf.tm(2) = 0
        dinf.gyoumu = ""
        dinf.keisan = 0
        dinf.fe = 6
        dinf.eki = 0
        dinf.h_eki = 1
        dinf.h_eki_F = 1
        dinf.tn_sw = 0
        dinf.tn_sw_F = 0
        dinf.snd = 0
        dinf.out_wv = 0
        dinf.wv_lev = 0
        dinf.spe = 0
        dinf.nka = 0
        dinf.nse = 0
        dinf.sp_bun = 990
        dinf.sp_min = 0.1
        dinf.sp_max = 10
        dinf.sp_gst = 0.05
        dinf.wv_lev_F = 0
        dinf.dsou_F = 0
        dinf.kijyun = 0
        dinf.smac_b2 = 0
        dinf.out_wv_type = 0
        dinf.eki_prn = 0
        dinf.gyaku = 0
        dinf.kaiseki = 0
        If Sw = 1 Then
            My.Forms.Form1.wave_fname.Text = DYN_PATH
        End If
        ' Changes the current drive and directory so that every relative name below, both
        ' marume.dat and the deleted work files, resolves inside DYN_PATH. If these two calls are
        ' moved below the file operations, those operations act on whatever folder was current
        ' before.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' Defaults of mode 0 and 2 digits stay in force when marume.dat is absent.
        dinf.Marume = 0
        dinf.keta = 2
        Dim reader As StreamReader
        Dim line As String
        ' The first line of marume.dat is the rounding mode and the optional second line is the
        ' digit count. For example, a file holding only "1" gives Marume = 1 and keta = 2, so the
        ' labels read "：2桁" and "：五捨五入". An unparsable line raises an error here, before the On
        ' Error handler further down is active, so the error goes back to the caller.
        If Dir("marume.dat", FileAttribute.Normal) <> "" Then
            reader = My.Computer.FileSystem.OpenTextFileReader("marume.dat", Encoding.GetEncoding("shift_jis"))
            line = reader.ReadLine()
            Dim line2 As String = Nothing
            ' Reads the second line only when one exists. Otherwise line2 stays Nothing and keta
            ' keeps its default.
            If Not reader.EndOfStream Then
                line2 = reader.ReadLine()
            End If
            reader.Close()
            dinf.Marume = CInt(line)
            If line2 IsNot Nothing Then
                dinf.keta = CInt(line2)
            End If
        End If
        My.Forms.Form1.Lbl_0101.Text = "：" & Format(dinf.keta, "0") & "桁"
        ' Only modes 0 to 3 have a label text. Any other value in marume.dat leaves Lbl_0102
        ' showing its previous text.
        If dinf.Marume = 0 Then
            My.Forms.Form1.Lbl_0102.Text = "：四捨五入"
        End If
        If dinf.Marume = 1 Then
            My.Forms.Form1.Lbl_0102.Text = "：五捨五入"
        End If
        If dinf.Marume = 2 Then
            My.Forms.Form1.Lbl_0102.Text = "：切り上げ"
        End If
        If dinf.Marume = 3 Then
            My.Forms.Form1.Lbl_0102.Text = "：切り捨て"
        End If
        ' Filter parameters are restored to fixed default values here. The six-slot arrays hl,
        ' tgb, tgu, mg and ktg are indexed 0 to 5.
        dfil.tp = 0
        dfil.tp2 = 0
        dfil.hl(0) = 0
        dfil.hl(1) = 0
        dfil.hl(2) = 0
        dfil.hl(3) = 0
        dfil.hl(4) = 0
        dfil.hl(5) = 0
        dfil.tgb(0) = 0
        dfil.tgb(1) = 0
        dfil.tgb(2) = 0
        dfil.tgb(3) = 0
        dfil.tgb(4) = 0
        dfil.tgb(5) = 0
        dfil.tgu(0) = 0
        dfil.tgu(1) = 0
        dfil.tgu(2) = 0
        dfil.tgu(3) = 0
        dfil.tgu(4) = 0
        dfil.tgu(5) = 0
        dfil.mg(0) = 15
        dfil.mg(1) = 10
        dfil.mg(2) = 10
        dfil.mg(3) = 20
        dfil.mg(4) = 20
        dfil.mg(5) = 10
        dfil.ktg(0) = 1
        dfil.ktg(1) = 1
        dfil.ktg(2) = 1
        dfil.ktg(3) = 1
        dfil.ktg(4) = 1
        dfil.ktg(5) = 1
        dfil.mg2 = 30
        dfil.mm = 0
        dfil.para1(0) = 1.05
        dfil.para1(1) = -0.88
        dfil.para1(2) = 0.96
        dfil.para1(3) = -0.23
        dfil.para1(4) = 1
        dfil.para1(5) = 6.8
        dfil.para2(0) = 0.36
        dfil.para2(1) = -0.29
        dfil.para2(2) = 1.78
        dfil.para2(3) = -0.55
        dfil.para2(4) = 0.04
        dfil.para3(0) = 0.04
        dfil.para3(1) = 0.08
        dfil.para3(2) = 0.04
        dfil.para3(3) = 0.44
        dfil.para3(4) = 0.28
        dfil.snd = 0
        dfil.snd1 = 0
        dfil.snd2 = 0
        dfil.tg_sw = 0
        dfil.sbs = 0
        dfil.sbs1 = 0
        dfil.sbs2 = 0
        dfil.sbs_sw = 0
        dfil.sbg = 0.2
        dfil.khg = 0.4
        dfil.jb_kc = 1000
        dfil.jb_ks = 550
        dfil.jb_kt = 12650
        dfil.ddm_sw = 0
        detc.wl = 0
        detc.jk = 0
        detc.kiban = 0
        detc.gensui = 0
        detc.tihyou = 0
        detc.tsw = 0
        detc.hosei_jatu = 0
        ' All per-layer arrays are cleared over the full 0 to D_DTS range, not just up to the
        ' previous count, so no stale layer data can remain beyond a smaller new count.
        For i As Integer = 0 To D_DTS
            dsou(i).hl = 0
            dsou(i).ra = 0
            dsou(i).rs = 0
            dsou(i).vs = 0
            dsou(i).mv = 0
            dsou(i).gs = 0
            dsou(i).ar = 0
            dsou(i).bt = 0
            dsou(i).kk = 0
            dsou(i).sb = 0
        Next
        For i As Integer = 0 To D_DTS
            d_tb(i).hl = 0
            d_tb(i).vs = 0
            d_tu(i).hl = 0
            d_tu(i).vs = 0
        Next
        For i As Integer = 0 To D_DTS
            deki(i).snd = 0
            deki(i).nti = 0
            deki(i).jatu = 0
            deki(i).jatu2 = 0
            deki(i).t_nti = 0
            ' These fields start at -99 or -1 instead of 0, so code that reads them can tell an
            ' unset entry apart from a genuine zero.
            deki(i).h_nti0 = -99
            deki(i).h_nti1 = -99
            deki(i).h_nti2 = -99
            deki(i).h_nti3 = -99
            deki(i).acc = 0
            deki(i).sts = 0
            deki(i).stm = 0
            deki(i).t_acc = 0
            deki(i).h_acc = 0
            deki(i).sg = 0
            deki(i).ip = 0
            deki(i).esw = 0
            deki(i).kekka = 0
            deki(i).h_kekka = 0
            deki(i).k_34 = 0
            deki(i).FL = -1
            deki(i).h_fl = -1
            deki(i).dr = 0
            deki(i).d1 = 0
            deki(i).nef = 0
            deki(i).ca = 0
            deki(i).h_type = 0
            deki(i).GA = -1
            deki(i).GN = -1
            deki(i).HGA = -1
            deki(i).HGN = -1
        Next
        ' Of the layer property arrays, deki_S is reset here alongside deki with identical
        ' defaults. The _F arrays are left for input_data_F at the end.
        For i As Integer = 0 To D_DTS
            deki_S(i).snd = 0
            deki_S(i).nti = 0
            deki_S(i).jatu = 0
            deki_S(i).jatu2 = 0
            deki_S(i).t_nti = 0
            deki_S(i).h_nti0 = -99
            deki_S(i).h_nti1 = -99
            deki_S(i).h_nti2 = -99
            deki_S(i).h_nti3 = -99
            deki_S(i).acc = 0
            deki_S(i).sts = 0
            deki_S(i).stm = 0
            deki_S(i).t_acc = 0
            deki_S(i).h_acc = 0
            deki_S(i).sg = 0
            deki_S(i).ip = 0
            deki_S(i).esw = 0
            deki_S(i).kekka = 0
            deki_S(i).h_kekka = 0
            deki_S(i).k_34 = 0
            deki_S(i).FL = -1
            deki_S(i).h_fl = -1
            deki_S(i).dr = 0
            deki_S(i).d1 = 0
            deki_S(i).nef = 0
            deki_S(i).ca = 0
            deki_S(i).h_type = 0
            deki_S(i).GA = -1
            deki_S(i).GN = -1
            deki_S(i).HGA = -1
            deki_S(i).HGN = -1
        Next
        ' All counts go back to zero except ggs, which starts at 11.
        dcnt.ds = 0
        dcnt.tb_ds = 0
        dcnt.tu_ds = 0
        dcnt.ns = 0
        dcnt.ms = 0
        dcnt.gs = 0
        dcnt.ws = 0
        dcnt.mms = 0
        dcnt.ggs = 11
        dcnt.cal_ns = 0
        dwav.title = ""
        dwav.tim = 0
        ' ReDim without Preserve discards the old waveform samples and leaves a single zeroed
        ' slot.
        ReDim dwav.dat(0)
        dwav.dat(0) = 0
        dwav.max = 0
        dwav.max_sw = 0
        dwav.nha = 3
        ' Entries 0 to 9 are emptied and given the titles "オリジナル1" through "オリジナル10". Entries 0
        ' and 1 are then overwritten below with the built-in linear cases.
        For k As Integer = 0 To 9
            doms(k).ms = 0
            doms(k).title = "オリジナル" & Format(k + 1, "")
            For i As Integer = 0 To D_DTS
                doms(k).hz(i) = 0
                doms(k).st(i) = 0
                doms(k).gt(i) = 0
            Next
        Next
        ' Each built-in case uses two points (ms = 2), at hz 0.000001 and 0.1, with st = 1 and a
        ' constant gt of 0.02 for entry 0 and 0.03 for entry 1, matching the 2% and 3% in their
        ' titles.
        doms(0).ms = 2
        doms(0).title = "線形 減衰2%"
        doms(0).hz(0) = 0.000001
        doms(0).st(0) = 1
        doms(0).gt(0) = 0.02
        doms(0).hz(1) = 0.1
        doms(0).st(1) = 1
        doms(0).gt(1) = 0.02
        doms(1).ms = 2
        doms(1).title = "線形 減衰3%"
        doms(1).hz(0) = 0.000001
        doms(1).st(0) = 1
        doms(1).gt(0) = 0.03
        doms(1).hz(1) = 0.1
        doms(1).st(1) = 1
        doms(1).gt(1) = 0.03
        ' cnt = 0 and the one-slot arrays form the empty state for the transfer-function and
        ' spectrum graphs.
        dacs.cnt = 0
        ReDim dacs.pit(dacs.cnt)
        ReDim dacs.dat1(dacs.cnt)
        ReDim dacs.dat2(dacs.cnt)
        ReDim dacs.dat3(dacs.cnt)
        dafs.cnt = 0
        ReDim dafs.pit(dafs.cnt)
        ReDim dafs.dat(dafs.cnt)
        ReDim dafs.dat2(dafs.cnt)
        ReDim trans1(1)
        ReDim trans2(1)
        trans1(0) = 0
        trans2(0) = 0
        twav.ws = 0
        twav.tim = 0
        ReDim twav.dat(0)
        ReDim twav.dat2(0)
        twav.dat(0) = 0
        twav.dat2(0) = 0
        twav.max_wav = 0
        twav.max_tim = 0
        twav.fil_max_wav = 0
        twav.title = ""
        If Sw = 1 Then
            My.Forms.Form1.lbl_title.Text = ""
        End If
        dsou_cnt = 0
        For i As Integer = 0 To D_DTS
            soeplv(i) = 0
            hizumi(i) = 0
            syusoku(i) = 0
            zheni(i) = 0
            sheni(i) = 0
            ksokudo(i) = 0
            sendan(i) = 0
            gousei0(i) = 0
            gousei1(i) = 0
            gensui(i) = 0
        Next
        ' From here on, any error jumps to L0. That means a failed deletion skips the remaining
        ' deletions as well as the input_data_F call.
        On Error GoTo L0
        ' Each Dir check comes before its Kill because Kill raises an error when no file matches,
        ' and that error would otherwise send control to L0.
        If Dir("DYN_JKN.CAL", FileAttribute.Normal) <> "" Then
            Kill("DYN_JKN.CAL")
        End If
        If Dir("DYN_JKN.ORG", FileAttribute.Normal) <> "" Then
            Kill("DYN_JKN.ORG")
        End If
        If Dir("DYN_JKN.EDT", FileAttribute.Normal) <> "" Then
            Kill("DYN_JKN.EDT")
        End If
        If Dir("input.dat", FileAttribute.Normal) <> "" Then
            Kill("input.dat")
        End If
        If Dir("mdat_a.dat", FileAttribute.Normal) <> "" Then
            Kill("mdat_a.dat")
        End If
        If Dir("mdat_s.dat", FileAttribute.Normal) <> "" Then
            Kill("mdat_s.dat")
        End If
        If Dir("mdat_f.dat", FileAttribute.Normal) <> "" Then
            Kill("mdat_f.dat")
        End If
        If Dir("sek_kh.dat", FileAttribute.Normal) <> "" Then
            Kill("sek_kh.dat")
        End If
        If Dir("fu_spc.csv", FileAttribute.Normal) <> "" Then
            Kill("fu_spc.csv")
        End If
        If Dir("kekks.csv", FileAttribute.Normal) <> "" Then
            Kill("kekks.csv")
        End If
        If Dir("ACSP_ANS", FileAttribute.Normal) <> "" Then
            Kill("ACSP_ANS")
        End If
        If Dir("SOEP_ANS", FileAttribute.Normal) <> "" Then
            Kill("SOEP_ANS")
        End If
        If Dir("wave_ans", FileAttribute.Normal) <> "" Then
            Kill("wave_ans")
        End If
        If Dir("ACCEL.TXT", FileAttribute.Normal) <> "" Then
            Kill("ACCEL.TXT")
        End If
        If Dir("STRAS.TXT", FileAttribute.Normal) <> "" Then
            Kill("STRAS.TXT")
        End If
        If Dir("jsn_dat.jsn", FileAttribute.Normal) <> "" Then
            Kill("jsn_dat.jsn")
        End If
        If Dir("ACCEL", FileAttribute.Normal) <> "" Then
            Kill("ACCEL")
        End If
        If Dir("TRANS", FileAttribute.Normal) <> "" Then
            Kill("TRANS")
        End If
        If Dir("STRAS", FileAttribute.Normal) <> "" Then
            Kill("STRAS")
        End If
        If Dir("wave", FileAttribute.Normal) <> "" Then
            Kill("wave")
        End If
        If Dir("SMAC_OUT", FileAttribute.Normal) <> "" Then
            Kill("SMAC_OUT")
        End If
        ' With a wildcard pattern, Dir only confirms that at least one file matches. Kill then
        ' deletes every matching file in the folder.
        If Dir("*.PDT", FileAttribute.Normal) <> "" Then
            Kill("*.PDT")
        End If
        If Dir("STR???S.PZK", FileAttribute.Normal) <> "" Then
            Kill("STR???S.PZK")
        End If
        If Dir("*S.BMP", FileAttribute.Normal) <> "" Then
            Kill("*S.BMP")
        End If
        If Dir("フィルター形状.BMP", FileAttribute.Normal) <> "" Then
            Kill("フィルター形状.BMP")
        End If
        If Dir("フィルター形状F.BMP", FileAttribute.Normal) <> "" Then
            Kill("フィルター形状F.BMP")
        End If
        ' Reached only after every deletion succeeds. It completes the reset for the F-side state.
        input_data_F()
        Exit Sub
' Reports that the used work files could not be deleted and returns without calling input_data_F.
L0:
        MsgBox("使用済み処理ファイル消去に失敗しました。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
    End Sub

End Module
