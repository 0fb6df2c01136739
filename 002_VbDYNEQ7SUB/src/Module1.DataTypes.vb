' Declares value-type records that group numeric parameters, counts, file names and series arrays,
' plus two helper functions. Records with array fields each carry an Init that sizes those arrays.
' A structure's array fields start as Nothing, so Init has to run before any element is read or
' written. Records made only of scalars need no setup. chk_data moves to DYN_PATH and compares two
' Shift_JIS text files line by line, and GetColor maps a clamped index onto a four-stop RGB ramp
' returned in the Colors record.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Printing

Partial Module Module1

    ''' <summary>
    ''' Assigning one dyn_inf to another copies its scalars but only the references of dt and tm, so
    ''' both copies share those arrays until one of them is re-dimensioned.
    ''' </summary>
    Structure dyn_inf
        Dim df As String '#[DYNBAS_L       ] ファイル名
        Dim dt() As Integer '#[DYNBAS_L1      ]
        Dim tm() As Integer
        Dim gyoumu As String '#[DYNBAS_L2      ] <= ADD 98.07.29
        Dim keisan As Integer '#[DYNBAS_L2      ]
        Dim fe As Double '#[DYNBAS_L3      ]
        Dim eki As Integer '#[DYNBAS_L4      ]
        Dim h_eki As Integer
        Dim h_eki_F As Integer
        Dim tn_sw As Integer
        Dim tn_sw_F As Integer
        Dim snd As Integer '#[DYNBAS_L5      ]
        Dim out_wv As Integer '#[DYNBAS_L6      ]
        Dim wv_lev As Double '#[DYNBAS_L7      ]
        Dim spe As Integer '#[DYNBAS_L8      ]
        Dim nka As Integer '#[DYNBAS_L9      ]
        Dim nse As Integer '#[DYNBAS_L10     ]
        Dim sp_bun As Integer '#[DYNBAS_L11     ]
        Dim sp_min As Double '#[DYNBAS_L12     ]
        Dim sp_max As Double '#[DYNBAS_L13     ]
        Dim sp_gst As Double '#[DYNBAS_L14     ]
        Dim wv_lev_F As Double '#[DYNBAS_L7      ]
        Dim Marume As Integer ' ADD 98.12.22
        Dim keta As Integer   ' ADD 98.12.23
        Dim dsou_F As Integer 'ADD 2019.10.19
        Dim kijyun As Integer 'ADD 2019.12.23
        Dim smac_b2 As Integer 'ADD 2019.12.23
        Dim out_wv_type As Integer 'ADD 2020.02.28
        Dim eki_prn As Integer 'ADD 2020.02.28
        Dim gyaku As Integer 'ADD 2020.06.15
        Dim kaiseki As Integer 'ADD 2021.04.09

        ''' <summary>
        ''' Gives dt and tm four slots each, indexes 0 to 3. Calling it again discards stored
        ''' values, because ReDim without Preserve allocates fresh zeroed arrays.
        ''' </summary>
        Public Sub Init()
            ReDim dt(3)
            ReDim tm(3)
        End Sub
    End Structure

    ''' <summary>
    ''' Mixes scalar settings with eight Double arrays. The arrays exist only after Init, while
    ''' every scalar defaults to zero in a new instance.
    ''' </summary>
    Structure dyn_fil
        Dim tp As Integer  '#[DYNFIL_L1      ]
        Dim tp2 As Integer '#[DYNFIL_L1      ]
        Dim hl() As Double  '#[DYNFIL_L2      ]
        Dim tgb() As Double '#[DYNFIL_L3      ]
        Dim tgu() As Double '#[DYNFIL_L4      ]
        Dim mg() As Double  '#[DYNFIL_L5      ]
        Dim ktg() As Double '#[DYNFIL_L6      ]
        Dim mg2 As Double   '#[DYNFIL_L5 <== 59.09.02 汎用マイナー用
        Dim mm As Integer   '#[DYNFIL_L7      ]
        Dim para1() As Double '#[DYNFIL_L8      ] 目標加速度法
        Dim para2() As Double '#[DYNFIL_L9      ] 滑り係数０の時比例勾配
        Dim para3() As Double '#[DYNFIL_L10     ] 滑り係数１の時比例勾配
        Dim snd As Double   '#[DYNFIL_L11     ]
        Dim snd1 As Double  '#[DYNFIL_L11     ]
        Dim snd2 As Double  '#[DYNFIL_L11     ]
        Dim base As Double  '#[DYNFIL_L12     ]
        Dim max_gal As Double '#[DYNFIL_L13     ]
        Dim s As Double     '#[DYNFIL_L14     ] 地盤の密度
        Dim p As Double     '#[DYNFIL_L15     ] 地盤のポアソン比
        Dim ac As Double    '#[DYNFIL_L16     ]
        Dim aas As Double   '#[DYNFIL_L17     ]
        Dim ac2 As Double   '#[DYNFIL_L17     ] <=追加 98.02.25
        '動的物性算出用パラメータ
        Dim fil_smax As Double   '表層の最大せん断応力度
        Dim fil_smin As Double   '表層の最小せん断応力度
        Dim fil_amax As Double   '表層の最大加速度
        Dim n_fil_smax As Double   '表層の正規化せん断応力最大値
        Dim n_fil_smin As Double   '表層の正規化せん断応力最小値
        Dim n_fil_amax As Double   '表層の加速度の最大値
        Dim d_max As Double   'ガンマー関数の最大値
        Dim fil_a As Double   'ガンマー関数のパラメータ
        Dim fil_b As Double

        ''グラビティーデッム対応のための追加 9月3日
        Dim tg_sw As Integer
        Dim sbs As Double
        Dim sbs1 As Double
        Dim sbs2 As Double
        Dim sbs_sw As Integer
        Dim sbg As Double
        Dim khg As Double
        Dim sb_gal As Double  '0910
        Dim jb_kc As Double   '0928
        Dim jb_ks As Double   '0928
        Dim jb_kt As Double   '0928
        Dim ddm_sw As Integer '0928

        ''' <summary>
        ''' Sizes all eight arrays identically to seven slots, indexes 0 to 6, so one index can walk
        ''' them in step. Any values already held are lost.
        ''' </summary>
        Public Sub Init()
            ReDim hl(6)
            ReDim tgb(6)
            ReDim tgu(6)
            ReDim mg(6)
            ReDim ktg(6)
            ReDim para1(6)
            ReDim para2(6)
            ReDim para3(6)
        End Sub
    End Structure

    Structure dyn_wav
        Dim tim As Double
        Dim tim2 As Double
        Dim dat() As Double
        Dim dat1() As Double
        Dim dat2() As Double

        Dim max As Double          ' #[DYNWAV_L5      ]
        Dim max_sw As Integer

        Dim max_wav As Double
        Dim max_tim As Double
        Dim nha As Integer
        Dim title As String
        ''' <summary>
        ''' Starts dat, dat1 and dat2 at two slots each, indexes 0 and 1. A longer series must be
        ''' re-dimensioned before elements past index 1 are written, or an IndexOutOfRangeException
        ''' is raised.
        ''' </summary>
        Public Sub Init()
            ReDim dat(1)
            ReDim dat1(1)
            ReDim dat2(1)
        End Sub
    End Structure

    Structure tyn_wav
        Dim tim As Double '#[TYNWAV_L1      ]
        Dim dat() As Double '#[TYNWAV_L1      ]
        Dim dat2() As Double
        Dim ws As Long     '長石数##################################
        Dim title As String
        Dim max_wav As Double
        Dim max_tim As Double

        Dim fil_max_wav As Double '★★追加ＴＮ限定フィルター最大

        ''' <summary>
        ''' Gives dat and dat2 two slots each. The scalar fields keep their defaults: zero for
        ''' numbers and Nothing for title.
        ''' </summary>
        Public Sub Init()
            ReDim dat(1)
            ReDim dat2(1)
        End Sub
    End Structure

    Structure dyn_oms
        Dim title As String '#[DYNOMS      ]
        Dim ms As Integer   '#[DYNOMS_L1   ]
        Dim hz() As Double  '#[DYNOMS_L1   ]
        Dim st() As Double  '物性減衰  '#[DYNOMS_L2   ]
        Dim gt() As Double  'ゲーン法  '#[DYNOMS_L2   ]
        ''' <summary>
        ''' Gives hz, st and gt 101 slots each, indexes 0 to 100, so the three arrays can be read in
        ''' step under one index. An index above 100 needs a larger ReDim first.
        ''' </summary>
        Public Sub Init()
            ReDim hz(100)
            ReDim st(100)
            ReDim gt(100)
        End Sub
    End Structure

    Structure dyn_acs
        Dim cnt As Long    ' #[DYNACS_L1      ]
        Dim pit() As Double
        Dim dat1() As Double
        Dim dat2() As Double
        Dim dat3() As Double
        Dim gst As Double
        ''' <summary>
        ''' Sizes pit and the three data arrays to two slots each. cnt and gst are not touched here,
        ''' so they keep whatever they held before.
        ''' </summary>
        Public Sub Init()
            ReDim pit(1)
            ReDim dat1(1)
            ReDim dat2(1)
            ReDim dat3(1)
        End Sub
    End Structure

    Structure dyn_afs

        Dim cnt As Long    ' #[DYNACS_L1      ]
        Dim pit() As Double
        Dim dat() As Double
        Dim dat2() As Double

        ''' <summary>
        ''' Same pattern as dyn_acs.Init with one data array fewer, and cnt is again left unchanged.
        ''' </summary>
        Public Sub Init()
            ReDim pit(1)
            ReDim dat(1)
            ReDim dat2(1)
        End Sub
    End Structure

    Structure dyn_flp
        Dim file_name As String
        Dim pra1() As Double
        Dim pra2() As Double
        Dim pra3() As Double
        Dim pra4() As Double
        Dim pra5() As Double
        Dim pra6() As Double
        Dim pra7() As Double

        ''' <summary>
        ''' Gives pra1 to pra7 two slots each. file_name is untouched and stays Nothing in a new
        ''' instance.
        ''' </summary>
        Public Sub Init()
            ReDim pra1(1)
            ReDim pra2(1)
            ReDim pra3(1)
            ReDim pra4(1)
            ReDim pra5(1)
            ReDim pra6(1)
            ReDim pra7(1)
        End Sub
    End Structure

    ''' <summary>
    ''' GetColor keeps each channel within 0 to 255, but the record itself enforces no range.
    ''' </summary>
    Structure Colors
        Dim Red As Integer
        Dim Blue As Integer
        Dim Green As Integer
    End Structure

    ''' <summary>
    ''' Like dyn_eki, dyn_etc, dyn_sou and dyn_tub below, this record holds only scalars. It
    ''' therefore has no Init, a new instance is usable with every field zero, and copies made by
    ''' assignment are fully independent.
    ''' </summary>
    Structure dyn_cnt              '#[DYNCNT          ] ※定数保管用ＰＲＱファイル  #[DYNCNT].PRQ
        Dim ds As Integer '#[DYNCNT_L2     ]
        Dim tu_ds As Integer
        Dim tb_ds As Integer '#[DYNCNT_L2     ]
        Dim ns As Integer '#[DYNCNT_L3     ]
        Dim cal_ns As Integer '追加 98.01.09
        Dim ms As Integer '#[DYNCNT_L4     ]
        Dim gs As Integer '#[DYNCNT_L5     ]
        Dim ws As Long  '#[DYNCNT_L6     ]
        Dim wsns As Long   '#[DYNCNT_L7     ]
        Dim wsew As Long '#[DYNCNT_L7_OLD ] <= NS方向記録長
        Dim mms As Integer 'DDY用テーブル数 '#[DYNCNT_L10     ]
        Dim ggs As Integer 'DDG用テーブル数 '#[DYNCNT_L10     ]
    End Structure

    Structure dyn_eki             '#[DYNEKI          ] ※液状化パラメータファイル  #[DYNEKI].PRQ
        Dim snd As Double  '#[DYNEKI_L0      ]
        Dim nti As Double '#[DYNEKI_L0      ]
        Dim jatu As Double '#[DYNEKI_L1      ]
        Dim jatu2 As Double
        Dim t_nti As Double
        Dim h_nti0 As Double
        Dim h_nti1 As Double
        Dim h_nti2 As Double

        Dim h_nti3 As Double
        Dim acc As Double  '#[DYNEKI_L2      ]
        Dim sts As Double
        Dim stm As Double
        Dim t_acc As Double '#[DYNEKI_L2      ]
        Dim h_acc As Double
        Dim h_acc2 As Double

        Dim sg As Double   '#[DYNEKI_L3      ]
        Dim ip As Double
        Dim esw As Integer
        Dim kekka As Integer
        Dim h_kekka As Integer ' <== ADD 98.01.23
        Dim k_34 As Integer
        Dim hosei As Integer
        Dim hosei_ks As Double

        '&&&液状化関連追加 98/03/05
        Dim FL As Double '//Ｆｌ値
        Dim h_fl As Double '//比較用
        Dim dr As Double '//Dr値
        Dim d1 As Double '//深度
        Dim nef As Double '//Ｎ＊ｅｆ値
        Dim ca As Double '//Ｃａ値

        Dim h_type As Integer     '//比較用

        Dim stm_r As Double '液状化強度比

        Dim GN As Double

        Dim GA As Double
        Dim HGN As Double
        Dim HGA As Double

    End Structure

    Structure dyn_etc           '#[DYNETC          ] ※その他パラメータファイル  #[DYNETC].PRQ
        Dim wl As Double  '#[DYNETC_L1     ] 水位
        Dim jk As Double  '#[DYNETC_L2     ] 縦弾性係数
        Dim kiban As Double  'ADD 基盤地震動に対する低減係数 98.06.12
        Dim gensui As Double  '圧密による低減係数
        Dim tihyou As Double '敷地地表面に対する対象地点の地表面の表層地盤の等価せん断波速度係数 2000.11.18
        Dim tsw As Integer  '自動生成表示切替スイッチ（簡略モード） 0:非表示 初期値 1:表示
        Dim hosei_jatu As Double
    End Structure

    Structure dyn_sou         '#[DYNSOU          ] ※深度方向パラメータファイル  #[DYNSOU].PRQ
        Dim hl As Double '#[DYNSOU_L0      ]
        Dim ra As Double  '#[DYNSOU_L2      ]
        Dim rs As Double  '#[DYNSOU_L2      ]
        Dim vs As Double  '#[DYNSOU_L3      ] DDYの場合Vs0として使用
        Dim mv As Integer '#[DYNSOU_L4      ]
        Dim gs As Integer  '#[DYNSOU_L5      ]
        Dim ar As Double  '#[DYNSOU_L6      ]
        Dim bt As Double  '#[DYNSOU_L7      ]
        Dim kk As Double  '#[DYNSOU_L8      ] 剛性
        Dim sb As Double
    End Structure

    Structure dyn_tub   '#[DYNFTUB          ] ※節点付加曲線変換パラメータファイル  #[DYNFTUB].PRQ
        Dim hl As Double '#[DYNTUB_L0     ]
        Dim vs As Double '#[DYNTUB_L1     ]
    End Structure

    ''' <summary>
    ''' Returns True when the files differ and False when they match line for line, using a
    ''' case-sensitive binary comparison. Example: for files A,B and A,C, the first lines match;
    ''' both files then end on the second line, and B against C differs, so the result is True.
    ''' </summary>
    Public Function chk_data(ByVal fname1 As String, ByVal fname2 As String) As Boolean '追加2019.10.02

        Dim n As Integer
        ' The relative names opened below resolve against DYN_PATH. The current drive and
        ' directory stay changed for the whole process after the function returns.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim flg As Boolean
        Dim dat1 As String
        Dim dat2 As String
        Dim xpn_name As String = ""
        Dim fpread1 As System.IO.StreamReader
        Dim fpread2 As System.IO.StreamReader
        For n = 0 To 1
            Select Case n
                Case 0
                    xpn_name = "DYN_JKN."
                Case 1
                    xpn_name = "DYN_JKN."
            End Select
            ' If this open throws, the exception leaves the function before any reader needs
            ' closing.
            fpread1 = My.Computer.FileSystem.OpenTextFileReader(xpn_name & fname1, System.Text.Encoding.GetEncoding("shift_jis"))
            ' If the second open fails, the first reader is closed before the same exception is
            ' rethrown, so its file handle is not left open.
            Try
                fpread2 = My.Computer.FileSystem.OpenTextFileReader(xpn_name & fname2, System.Text.Encoding.GetEncoding("shift_jis"))
            Catch
                fpread1.Close()
                Throw
            End Try
            ' Starts True only for an empty first file paired with a non-empty second one. Every
            ' other start assumes a match until the loop finds otherwise.
            flg = (fpread1.Peek() = -1 AndAlso fpread2.Peek() > -1)
            ' An empty first file never enters this loop, so it counts as a match only when the
            ' second file is empty too.
            While fpread1.Peek() > -1
                ' One line is read from each file per pass. When the second file is shorter,
                ' ReadLine returns Nothing, which StrComp treats as an empty string.
                dat1 = "" : dat2 = ""
                dat1 = fpread1.ReadLine()
                dat2 = fpread2.ReadLine()
                ' When the first file has just ended, a remaining line in the second means the
                ' files differ. Otherwise both ended together and the last pair of lines decides.
                If fpread1.Peek() = -1 Then
                    If fpread2.Peek() > -1 Then
                        flg = True
                        Exit While
                    Else
                        If StrComp(dat1, dat2, CompareMethod.Binary) = 0 Then
                            Exit While
                        Else
                            flg = True
                            Exit While
                        End If
                    End If
                ElseIf fpread2.Peek() = -1 Then
                    If fpread1.Peek() > -1 Then
                        flg = True
                        Exit While
                    Else
                        If StrComp(dat1, dat2, CompareMethod.Binary) = 0 Then
                            Exit While
                        Else
                            flg = True
                            Exit While
                        End If
                    End If
                Else
                    ' While both files continue, a differing line ends the comparison early and an
                    ' equal one moves on to the next pair.
                    If StrComp(dat1, dat2, CompareMethod.Binary) <> 0 Then
                        flg = True
                        Exit While
                    End If
                End If
            End While
            fpread1.Close()
            fpread2.Close()
            ' Stops at the first pass that found a difference, and that flag becomes the result.
            If flg = True Then
                Exit For
            End If
        Next
        chk_data = flg
    End Function

    '柱状図の色（768段階）　0:青 → 255:水色 → 511:黄 → 767:赤
    Public Function GetColor(ByVal index As Integer) As Colors
        Dim cs As Colors
        ' Out-of-range indexes are clamped rather than rejected, so -5 gives pure blue (0,0,255)
        ' and 900 gives pure red (255,0,0).
        If index < 0 Then index = 0
        If index > 767 Then index = 767
        ' The first and last 256-wide bands move one channel each, and the middle band raises Red
        ' as it lowers Blue. Example: 300 gives (44,255,211) and 600 gives (255,167,0).
        If index < 256 Then                 '青→水色
            cs.Red = 0
            cs.Green = index
            cs.Blue = 255
        ElseIf index < 512 Then             '水色→黄
            cs.Red = index - 256
            cs.Green = 255
            cs.Blue = 511 - index
        Else                                '黄→赤
            cs.Red = 255
            cs.Green = 767 - index
            cs.Blue = 0
        End If
        Return cs
    End Function
End Module
