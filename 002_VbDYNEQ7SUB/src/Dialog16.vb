' Loads an acceleration time-history from a text file and plots it. It computes an acceleration
' response spectrum from that record and plots it on log-log axes, and can save the spectrum as
' text or print both plots through an external viewer. Load-time bitmaps are the drawing surfaces:
' each painting routine is handed a Graphics from one of them, and the module-level dcnt and
' dwav_NS carry the waveform between loading, plotting and computing. The steps run in order:
' Button3 loads the waveform and deletes WAVE_EDIT.PDR, Btn_0601 computes the spectrum and writes
' that file, and Print refuses to run while it is absent.
Imports System.Drawing
Imports System.IO
Imports Microsoft
Imports System.Text

Public Class Dialog16
    ''' <summary>
    ''' Starts as the folder for the open dialog, then holds the full path of the chosen file.
    ''' </summary>
    Private Wave_path As String
    '
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    '
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    '
    Dim bmap_加速度時刻歴 As Bitmap
    ''' <summary>
    ''' Each bitmap is the Image of a picture box and is drawn into through Graphics.FromImage, so
    ''' drawing persists until the next Clear.
    ''' </summary>
    Dim bmap_加速度時刻歴軸値 As Bitmap
    Dim bmap_入力応答スペクトル As Bitmap
    Dim bmap_入力応答スペクトル軸値 As Bitmap
    '
    Dim xmin As Double
    ''' <summary>
    ''' Set only by Btn_0601; the spectrum painters declare their own locals with these names and
    ''' read the text boxes again.
    ''' </summary>
    Dim xmax As Double
    Dim ymin As Double
    Dim ymax As Double
    ''' <summary>
    ''' Parallel arrays of spectrum values and periods. A length of 1 tells the spectrum painter
    ''' there is no curve to draw.
    ''' </summary>
    Dim dat1() As Double
    Dim pit() As Double
    '
    Private Sub Dialog16_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        bmap_加速度時刻歴 = New Bitmap(Pic_加速度時刻歴.Size.Width, Pic_加速度時刻歴.Size.Height)
        ' Painting later uses fixed pixel coordinates, so these sizes must match the layout
        ' assumed there.
        Pic_加速度時刻歴.Image = bmap_加速度時刻歴

        '
        bmap_加速度時刻歴軸値 = New Bitmap(Pic_加速度時刻歴軸値.Size.Width, Pic_加速度時刻歴軸値.Size.Height)
        Pic_加速度時刻歴軸値.Image = bmap_加速度時刻歴軸値

        '
        bmap_入力応答スペクトル = New Bitmap(Pic_入力応答スペクトル.Size.Width, Pic_入力応答スペクトル.Size.Height)
        Pic_入力応答スペクトル.Image = bmap_入力応答スペクトル
        '
        bmap_入力応答スペクトル軸値 = New Bitmap(Pic_入力応答スペクトル軸値.Size.Width, Pic_入力応答スペクトル軸値.Size.Height)
        Pic_入力応答スペクトル軸値.Image = bmap_入力応答スペクトル軸値
        '
        If Dir("WAVE_EDIT.PDR") <> "" Then
            ' Removes any report source left from an earlier run, so Print reports nothing until a
            ' spectrum is computed.
            Kill("WAVE_EDIT.PDR")
        End If
    End Sub
    ''' <summary>
    ''' Draws the waveform as a polyline whose baseline is y=96 and whose x origin is 5, scaled so
    ''' the rounded-up peak spans 91 pixels. It also writes the peak, its time, the sample count and
    ''' the interval. The axis painter repeats the same scaling, so both bitmaps line up when Print
    ''' overlays them.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴(ByVal g As System.Drawing.Graphics)
        Dim kei As New Pen(Color.Black)
        Dim fnt As New Font("ＭＳ ゴシック", 9)
        Dim i As Integer
        Dim max_wav As Integer
        Dim max As Double
        Dim wav_max As Double
        '
        Dim h_ratio As Double
        Dim v_ratio As Double
        '
        Dim SSRV As Double
        Dim ECRV As Double
        Dim SSR As Double
        Dim ECR As Double
        Dim cal_t As Long
        '
        Dim si As Integer, sj As Integer, ei As Integer, ej As Integer
        Dim g_wav As Double

        ' Clears first, so a record with one sample or none leaves a blank panel.
        g.Clear(Color.White)
        Pic_加速度時刻歴.Refresh()
        '
        If dcnt.wsns <= 1 Then Exit Sub
        '
        max_wav = 0
        max = 0
        '
        For i = 0 To dcnt.wsns - 1
            If max_wav < Math.Abs(dwav_NS.dat(i)) Then
                max_wav = Math.Abs(dwav_NS.dat(i))
            End If
        Next
        '
        g_wav = 1
        ' With max_sw = 1 the samples are scaled by g_wav so that the plotted peak equals
        ' dwav_NS.max, and the axis limit follows that value.
        If dwav_NS.max_sw = 1 Then
            g_wav = dwav_NS.max / max_wav
            max_wav = dwav_NS.max
        End If
        '
        For i = 0 To 10000
            If i * 1.0 > max_wav Then
                max = i * 1.0
                Exit For
            End If
            i += 100 - 1
        Next
        ' Large peaks are rounded to the next 1000 instead, so 2345 gives 3000. Both searches stop
        ' at 10000.
        If max_wav >= 2000 Then
            For i = 0 To 10000
                If i * 1.0 > max_wav Then
                    max = i * 1.0
                    Exit For
                End If
                i += 1000 - 1
            Next
        End If
        '
        cal_t = 0
        ' Rounds the record length up to a multiple of 10 s: 2000 samples at 0.01 s give 20. A
        ' length under 1 s, or over 3600 s, leaves cal_t at 0 and nothing is drawn.
        For i = 0 To 3600
            If (Int(dcnt.wsns * dwav_NS.tim)) <= i Then
                cal_t = i
                Exit For
            End If
            i += 10 - 1
        Next
        If cal_t <> 0 Then

            ' Pixels per second across a 542-pixel width and pixels per gal over a 91-pixel half
            ' height. For example, cal_t 20 gives 27.1 px/s, and max 400 gives 0.2275 px/gal.
            h_ratio = 542.0# / cal_t
            v_ratio = 91.0# / max
            '
            SSRV = 5.0#
            ECRV = 96.0#
            '
            kei.Color = Color.Black
            For i = 0 To dcnt.wsns - 2
                ' Sample i sits at time i*tim. A value of 200 gal with max 400 maps to y = 96 -
                ' 45.5, which is about 50.
                SSR = SSRV + h_ratio * (i * dwav_NS.tim)
                ECR = SSRV + h_ratio * ((i + 1) * dwav_NS.tim)
                si = ECRV - v_ratio * dwav_NS.dat(i) * g_wav
                ei = ECRV - v_ratio * dwav_NS.dat(i + 1) * g_wav
                g.DrawLine(kei, CSng(SSR), si, CSng(ECR), ei)
            Next
            '
            g.DrawString("最大加速度 " + Format(dwav_NS.max_wav, "####0.000") + "gal", fnt, Brushes.Black, 400, 10)
            ' The peak time comes from the loader, which counts the first sample as time tim
            ' rather than 0.
            g.DrawString("      時間 " + Format(dwav_NS.max_tim, "") + "sec", fnt, Brushes.Black, 400, 24)
            g.DrawString("  データ数 " + Format(dcnt.wsns, "") + "個", fnt, Brushes.Black, 400, 38)

            g.DrawString("      間隔 " + Format(dwav_NS.tim, "") + "sec", fnt, Brushes.Black, 400, 52)
            '
            Pic_加速度時刻歴.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Draws the frame and the tick labels for the waveform. It recomputes max and cal_t exactly as
    ''' the waveform painter does. Its origin is x=61 and its zero line is y=123, because Print
    ''' pastes the waveform at (56,27): 5+56 = 61 and 96+27 = 123.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴軸値(ByVal g As System.Drawing.Graphics)
        Dim kei As New Pen(Color.Black)
        Dim i As Integer
        Dim max_wav As Integer
        Dim max As Double
        '
        Dim h_ratio As Double
        Dim v_ratio As Double
        '
        Dim SSRV As Double
        Dim ECRV As Double
        Dim SSRH As Double
        Dim ECRH As Double
        Dim cal_t As Long
        Dim wav_max As Double
        '
        '
        g.Clear(Color.Gainsboro)
        ' Frame around the whole 632x263 area. It is drawn before the sample check, so an empty
        ' record still shows the frame.
        g.DrawLine(kei, 0, 0, 631, 0)
        g.DrawLine(kei, 631, 0, 631, 262)
        g.DrawLine(kei, 631, 262, 0, 262)
        g.DrawLine(kei, 0, 262, 0, 0)
        Pic_加速度時刻歴軸値.Refresh()
        '
        max_wav = 0
        max = 0
        '

        If dcnt.wsns <= 1 Then Exit Sub

        ' Same peak search and rounding as in myPainting_加速度時刻歴; the two must stay identical or
        ' the ticks stop matching the curve.
        For i = 0 To dcnt.wsns - 1
            If max_wav < Math.Abs(dwav_NS.dat(i)) Then
                max_wav = Math.Abs(dwav_NS.dat(i))
            End If
        Next
        Dim g_wav As Double = 1
        '
        If dwav_NS.max_sw = 1 Then
            g_wav = dwav_NS.max / max_wav
            max_wav = dwav_NS.max
        End If
        '

        For i = 0 To 10000
            If i * 1.0 > max_wav Then
                max = i * 1.0
                Exit For
            End If
            i += 100 - 1
        Next
        If max_wav >= 2000 Then
            For i = 0 To 10000
                If i * 1.0 > max_wav Then
                    max = i * 1.0
                    Exit For
                End If
                i += 1000 - 1
            Next
        End If
        '
        cal_t = 0
        For i = 0 To 3600
            If (Int(dcnt.wsns * dwav_NS.tim)) <= i Then
                cal_t = i
                Exit For
            End If
            i += 10 - 1
        Next
        '
        '
        h_ratio = 542.0# / cal_t
        v_ratio = 91.0# / max
        '
        SSRV = 53.0#
        ECRV = 221.0#
        If cal_t <> 0 Then
            Dim fnt As New Font("ＭＳ ゴシック", 9)
            Dim asi As Integer
            Dim aj As Integer
            Dim bi As Integer, bj As Integer
            '
            asi = 10
            ' The time tick spacing widens as the record grows: 10 s, then 20 s above 100 s, then
            ' 30 s above 200 s.
            If cal_t > 100 Then
                asi = 20
            End If
            If cal_t > 200 Then
                asi = 30
            End If

            For SSRH = 0 To cal_t Step asi
                ' Tick x uses the same px/s ratio as the waveform, offset to the x=61 origin.
                bi = 61 + h_ratio * SSRH
                bj = 61 + h_ratio * SSRH
                aj = ECRV
                ECRH = ECRV + 7
                g.DrawLine(kei, bi, aj, bj, CSng(ECRH))
                ' The label is left-padded to five characters and shifted 26 px left, so the
                ' numbers sit roughly centred under their ticks.
                g.DrawString(Space(5 - Len(Format(SSRH, "###0"))) + SSRH.ToString, fnt, Brushes.Black, bi - 26, ECRH + 2)
            Next
            g.DrawString("(秒)", fnt, Brushes.Black, 600, ECRH + 14)

            '
            If Int(max) <= 50 Then
                asi = 25
            ElseIf Int(max) <= 100 Then
                asi = 50
            ElseIf Int(max) <= 200 Then
                asi = 100
            ElseIf Int(max) <= 400 Then
                asi = 100
            ElseIf Int(max) >= 2000 Then
                asi = 1000
            Else
                asi = 100
            End If

            ' Ticks on the gal axis are placed around y=123. With max 400 the step is 100 and the
            ' ticks are at 0 to 400, so the top one is at 123 - 0.2275*400, which is about 32.
            Dim sk As String
            For SSRV = 0 To Int(max) Step asi
                bi = 53.0# : bj = bi - 7
                aj = 123.0# - v_ratio * SSRV
                ECRV = aj
                g.DrawLine(kei, bi, aj, bj, CSng(ECRV))
                sk = Space(5 - Len(Format(SSRV, "####0"))) + SSRV.ToString
                g.DrawString(sk, fnt, Brushes.Black, bj - 34, ECRV - 5)
            Next
            ' Mirrors the ticks below zero with a negative step. The zero tick is drawn a second
            ' time.
            For SSRV = 0 To Int(-1.0 * max) Step -1 * asi
                bi = 53.0# : bj = bi - 7
                aj = 123.0# - v_ratio * SSRV
                ECRV = aj
                g.DrawLine(kei, bi, aj, bj, CSng(ECRV))
                sk = Space(5 - Len(Format(SSRV, "####0"))) + SSRV.ToString
                g.DrawString(sk, fnt, Brushes.Black, bj - 34, ECRV - 5)
            Next
            g.DrawString("(gal)", fnt, Brushes.Black, bi - 35, 13)
            '
            g.DrawLine(kei, 53, 32, 53, 213)
            g.DrawLine(kei, 61, 221, 603, 221)
            '
            Pic_加速度時刻歴軸値.Refresh()
        End If
    End Sub
    '
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The working folder is reset to DYN_PATH on every exit path. The report and bitmap files
        ' are read and written relative to it.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        '
        On Error GoTo L3
        ' Any error before a file is chosen lands at L3, which only restores the folder.
        Dim l, j, k, n As Long
        ' Comparing a String with Nothing using = treats it as empty, so a missing registry value
        ' falls back to the WAVE_DATA folder.
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = Nothing Then
            Wave_path = DYN_PATH + "\" + "WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")
            '
            n = Len(Wave_path)
            ' ファイル名の取得
            For j = 0 To n - 1
                ' Scans from the end for the last backslash; j ends as the number of characters
                ' after it.
                If "\" = Mid(Wave_path, n - j, 1) Then
                    Exit For
                End If
            Next
            ' For "C:\W\a.txt", n = 10 and j = 5, so this keeps "C:\W\" as the initial directory.
            Wave_path = Mid(Wave_path, 1, n - j)
        End If
        '
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        '
        OpenFileDialog3.Filter = "すべてのファイル (*.*)|*.*"
        '
        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Wave_path = OpenFileDialog3.FileName

        On Error GoTo 0
        Dim fname As String = OpenFileDialog3.FileName
        Dim fd As Integer = FreeFile()
        '
        On Error GoTo L1
        '
        Dim st As String, nam As String

        ' The same scan on the chosen path; Right(st, j) then yields "a.txt" as the title.
        st = fname
        n = Len(st)
        ' ファイル名の取得
        For j = 0 To n - 1
            If "\" = Mid(st, n - j, 1) Then
                Exit For
            End If
        Next
        '
        nam = Microsoft.VisualBasic.Right(st, j)
        dwav.title = nam
        lbl_title.Text = ""
        ' The file is read as Shift_JIS text.
        Dim fp As StreamReader = My.Computer.FileSystem.OpenTextFileReader(fname,
                                                                     System.Text.Encoding.GetEncoding("shift_jis"))
        Dim Max100 As Double = 0
        Dim mx10 As Integer = 0
        '
        Dim fs() As String
        Dim fss As String
        '
        '短波ファイル
        Do While Not fp.EndOfStream

            '1行読込 方法２ """,""""""で区切る
            fss = fp.ReadLine().Trim(" ").Replace(vbTab, ",").Replace(" ", ",")
            ' Tabs and spaces become commas, so any mix of separators splits into tokens. Empty
            ' tokens are skipped below, so runs of separators are harmless.
            fs = fss.Split(",")

            ' Tokens are counted across lines: the first is the sample count, the second is the
            ' interval in seconds, and the rest are samples, however they are wrapped.
            For k = 0 To fs.Count - 1
                '
                '#922空きデータは読み飛ばす
                If fs(k).Equals("") Then Continue For
                '
                If mx10 = 0 Then
                    '最初の1行はデータ数
                    dcnt.wsns = CLng(Val(fs(k)))
                    ' More than 32768 samples goes to L2.
                    If dcnt.wsns > 32768 Then GoTo L2
                    ' ReDim zero-fills the array, so if the file ends early the missing samples
                    ' stay 0.
                    ReDim dwav_NS.dat(dcnt.wsns)
                ElseIf mx10 = 1 Then
                    '２行目は取り込み間隔
                    dwav_NS.tim = Val(fs(k))
                Else
                    'それ以降が加速度データ
                    dwav_NS.dat(mx10 - 2) = Val(fs(k))
                    ' The strict comparison keeps the earliest of equal peaks. Its time is
                    ' tim*(index+1): a peak at index 149 with tim 0.01 gives 1.50 s.
                    If Max100 < Math.Abs(dwav_NS.dat(mx10 - 2)) Then
                        Max100 = Math.Abs(dwav_NS.dat(mx10 - 2))
                        dwav_NS.max_tim = dwav_NS.tim * ((mx10 - 2) + 1)
                        dwav_NS.max_wav = dwav_NS.dat(mx10 - 2)
                    End If
                End If
                mx10 += 1
                'データ数+間隔を読み込んだら抜ける
                If mx10 = dcnt.wsns + 2 Then GoTo L0

            Next
        Loop
' Reached once count+2 tokens have been read; any further data in the file is ignored.
L0:
        '
        fp.Close()
        'レジストリに記録
        SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)

        ' Deletes the report source again because it described the previous waveform.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        '
        '　既存の帳票ソース削除
        If Dir("WAVE_EDIT.PDR") <> "" Then
            Kill("WAVE_EDIT.PDR")
        End If
        '
        lbl_title.Text = nam
        '
        Dim g As System.Drawing.Graphics

        ' Both waveform panels are repainted from the newly loaded dwav_NS.
        g = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(g)
        g.Dispose()
        g = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(g)
        g.Dispose()
        '

        ReDim dwav_AS.dat(0)
        ' Length-1 arrays make the spectrum painter draw only the empty grid, and make the save
        ' loop write headers only.
        ReDim dat1(0)
        ReDim pit(0)
        g = System.Drawing.Graphics.FromImage(Pic_入力応答スペクトル.Image)
        myPainting_入力応答スペクトル(g)
        g.Dispose()
        g = System.Drawing.Graphics.FromImage(Pic_入力応答スペクトル軸値.Image)
        myPainting_入力応答スペクトル軸値(g)
        g.Dispose()

        ' A successful load needs an interval of at least 0.001 s and at least one sample.
        ' Otherwise control falls through into the L1 error path.
        If dwav_NS.tim >= 0.001 And dcnt.wsns >= 1 Then
            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            TabControl1.SelectedTab = Me.TabPage1
            Exit Sub
        End If
' Also the target of any runtime error after the file was chosen. fp may still be Nothing if
' opening failed.
L1:
        If fp IsNot Nothing Then fp.Close()
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。",
            MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.ws = 0
        dcnt.wsns = 0
        dwav.max_tim = 0
        dwav.max = 0
        dwav.max_wav = 0
        dwav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
' Clears the same counters and title as L1, with a message about the size limit.
L2:
        fp.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。",
            MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.ws = 0
        dcnt.wsns = 0
        dwav.max_tim = 0
        dwav.max = 0
        dwav.max_wav = 0
        dwav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
' Reached only from errors before the file was opened; nothing is reset.
L3:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

    End Sub
    '
    Private Sub Btn_0601_Click(ByVal sender As System.Object, ByVal ee As System.EventArgs) Handles Btn_0601.Click
        ' SP_MODE = -1 disables the calculation.
        If SP_MODE = -1 Then
            MsgBox("評価版モードでは本機能は動作しません。" + vbNewLine + _
                   "モードを変更するには、『ヘルプ』－『バージョン情報』－『ユーザー登録』で設定を行ってください。", _
                  MsgBoxStyle.Information, "評価版")
            Exit Sub
        End If
        '
        xmin = 0.1
        xmax = Val(Txt_0402.Text)
        ymin = 0.1
        ymax = Val(Txt_0401.Text)
        If xmin >= xmax Then
            xmax = 10.0#
        End If
        If ymin >= ymax Then
            ymax = 1000.0#

        End If
        '
        Dim i As Long
        ' Sized wsns+1 from the current sample count; wav is the working copy, so dwav_NS.dat is
        ' not modified.
        Dim wav(dcnt.wsns) As Double
        Dim pit_w(dcnt.wsns) As Double
        Dim u1(dcnt.wsns) As Double
        Dim dp As Double
        Dim n1 As Long
        Dim p, a, a1, e, u2, e1, s, sa, s2, s0, s1 As Double
        Dim n2 As Long
        Dim asi, ato, ai As Double
        ' 65537 slots are more than the 32768-sample cap. The array first holds sample times and
        ' is later reused for the spectrum values.
        Dim e_max(65536) As Double
        '
        '時刻歴波形データ数が１以上ならチェック・定数の設定を行います。
        If dcnt.wsns < 1 Then Exit Sub
        '
        Btn_0601.Visible = False
        '
        ' ベースラインベースラインキャンセル完了（結果良い） --------------------------
        Dim n_wsns As Long, d_tim As Double
        Dim dat_w() As Double, tim_w() As Double
        Dim a4 As Double, b4 As Double
        Dim sum_w As Double
        Dim sum_x As Double, sum_y As Double
        Dim sum_k As Double
        '
        For i = 0 To dcnt.wsns - 1
            wav(i) = dwav_NS.dat(i)
        Next
        n_wsns = dcnt.wsns
        d_tim = dwav_NS.tim
        For i = 0 To n_wsns - 1
            ' Sample i is placed at time i*dt for the baseline fit.
            e_max(i) = i * d_tim
        Next
        '
        sum_w = 0
        For i = 0 To n_wsns - 1
            sum_w = sum_w + e_max(i)
        Next
        ' a4 and b4 are the mean time and the mean acceleration of the least-squares line.
        a4 = sum_w / n_wsns * 1.0#
        '
        sum_w = 0
        For i = 0 To n_wsns - 1
            sum_w = sum_w + wav(i)
        Next
        b4 = sum_w / n_wsns
        '
        sum_w = 0
        sum_x = 0
        For i = 0 To n_wsns - 1
            sum_w = sum_w + (e_max(i) - a4) * (wav(i) - b4)
            sum_x = sum_x + (e_max(i) - a4) * (e_max(i) - a4)
        Next
        ' Slope is covariance over time variance, and the intercept is b4 - slope*a4.
        sum_k = sum_w / sum_x
        sum_w = b4 - sum_k * a4
        For i = 0 To n_wsns - 1
            ' Subtracting the fitted line removes a constant offset and a linear drift from the
            ' record.
            wav(i) = wav(i) - sum_w - sum_k * e_max(i)
        Next
        '
        Dim max_d As Double
        max_d = 0
        For i = 0 To dcnt.wsns - 1
            If Math.Abs(wav(i)) > max_d Then
                max_d = Math.Abs(wav(i))
            End If
        Next
        ' Rescales the corrected record so its peak magnitude equals the peak of the loaded data.
        ' Near-zero records (peak ≤ 0.0001) are left unscaled.
        sa = dwav_NS.max_wav
        If max_d > 0.0001 Then
            For i = 0 To dcnt.wsns - 1
                wav(i) = (Math.Abs(sa) / max_d) * wav(i)
            Next
        End If
        '
        a = 3.14159265 * 2 '2π
        ato = ymin
        '線形スケール
        dp = (xmax - ato) / 990
        ' Periods are spaced linearly: with an upper bound of 10, dp = (10-0.1)/990 = 0.01, giving
        ' 0.10, 0.11, ... up to 10.00. The count is capped at the sample count.
        n1 = 991 'プログレスバーの大きさ
        '
        If n1 > dcnt.wsns Then
            n1 = dcnt.wsns
        End If
        PrgBar_01.Maximum = n1

        ' Damping ratio as a fraction, for example 0.05. Val reads non-numeric text as 0.
        e = Val(Txt_0403.Text)
        '
        '応答スペクトルの計算
        For i = 0 To n1 - 1
            '
            ' 線形
            asi = ato + i * dp
            ' Stored so the period list can be copied into pit afterwards.
            pit_w(i) = asi
            '
            'γ＝1/6として近似計算を行う
            s = a / asi
            ' s is the circular frequency 2π/T. s2 is the divisor of the implicit step for the new
            ' acceleration, with the h*s*dt and (s*dt)²/6 terms.
            s2 = 1 + e * s * d_tim + (s * d_tim) ^ 2 / 6
            '
            s0 = (2 * e * s * d_tim - 1) * wav(0)
            ' s0 and s1 start as the relative acceleration and velocity, and the displacement
            ' starts at 0.
            s1 = -1 * wav(0) * d_tim
            u1(0) = 0#
            '
            e1 = Math.Abs(s0 + wav(0))
            ' Each step predicts velocity sa and displacement u2 from the previous state. It then
            ' solves the new relative acceleration s0 and corrects velocity and displacement with
            ' it.
            For n2 = 1 To n_wsns - 1
                '
                sa = s1 + (s0 * d_tim) / 2
                u2 = u1(n2 - 1) + (s1 * d_tim) + ((s0 * d_tim ^ 2) / 3)
                ' The equation of motion with ground input wav(n2), solved for the new
                ' acceleration.
                s0 = -1 * (wav(n2) + (2 * e * s * sa) + s ^ 2 * u2) / s2
                s1 = sa + (s0 * d_tim) / 2
                u1(n2) = u2 + ((s0 * d_tim ^ 2) / 6)
                '
                If e1 < Math.Abs(s0 + wav(n2)) Then
                    e1 = Math.Abs(s0 + wav(n2))
                End If
            Next
            ' e1 is the largest absolute acceleration |relative + ground|. Overwriting e_max is
            ' possible because the sample times were only needed for the baseline fit.
            e_max(i) = e1
            ' プログレスバー表示
            If i < PrgBar_01.Maximum Then
                ' Setting one past the target and then back makes the bar show the current
                ' position. Raising Maximum by one in the other branch keeps i+1 in range.
                PrgBar_01.Value = i + 1
                PrgBar_01.Value = i
            Else
                PrgBar_01.Maximum = PrgBar_01.Maximum + 1
                PrgBar_01.Value = i + 1
                PrgBar_01.Value = i
                PrgBar_01.Maximum = PrgBar_01.Maximum - 1
            End If
            PrgBar_01.Refresh()
            ' Lets the form repaint during the long loop. The button is hidden meanwhile, so it
            ' cannot start a second run from inside DoEvents.
            System.Windows.Forms.Application.DoEvents()

        Next
        Btn_0601.Visible = True
        '

        n1 = 990 'プログレスバーの大きさ
        If n1 > dcnt.wsns Then
            n1 = dcnt.wsns
        End If
        ' ReDim gives n1+1 slots, so the last entry stays 0. The painter stops at Length-2 and the
        ' save loop stops at UBound-1, so that zero is never used. Only 990 of up to 991 computed
        ' periods are kept.
        ReDim pit(n1), dat1(n1)
        For i = 0 To n1 - 1
            dat1(i) = e_max(i)
            pit(i) = pit_w(i)
        Next
        '
        Dim g As System.Drawing.Graphics

        ' Draws the grid and the new curve, then switches to the spectrum tab.
        g = System.Drawing.Graphics.FromImage(Pic_入力応答スペクトル.Image)
        myPainting_入力応答スペクトル(g)
        g.Dispose()
        g = System.Drawing.Graphics.FromImage(Pic_入力応答スペクトル軸値.Image)
        myPainting_入力応答スペクトル軸値(g)
        g.Dispose()

        TabControl1.SelectedTab = Me.TabPage2
        '
        '加速度応答スペクトル出力ソースの作成
        Dim fp As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("WAVE_EDIT.PDR", False, System.Text.Encoding.GetEncoding("shift_jis"))
        '
        Dim sp1 As String
        '
        fp.WriteLine("地震波形の編集")
        '
        sp1 = moji(4, Format(dinf.dt(0)))
        sp1 = sp1 + moji(4, Format(dinf.dt(1)))
        sp1 = sp1 + moji(4, Format(dinf.dt(2)))
        sp1 = sp1 + moji(4, Format(dinf.tm(0)))
        sp1 = sp1 + moji(4, Format(dinf.tm(1)))
        sp1 = sp1 + moji(4, Format(dinf.tm(2)))
        sp1 = sp1 + Space(8) + dinf.df
        ' First line after the title: six values from dinf passed through moji, eight spaces, then
        ' dinf.df.
        fp.WriteLine(sp1)
        'タイトル記録
        '
        fp.WriteLine("$N0 地震波形の編集")
        ' Fixed layout lines for the report. The mere existence of this file is what Print checks
        ' for.
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("0   地震波形の編集")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("0   【地震波から加速度応答スペクトルを算出します】")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("0    加速度時刻歴波形")
        fp.WriteLine("$0                  WAVE_PRN0.PZK")
        fp.WriteLine("$0  V2_GYO01.PFM")
        fp.WriteLine("0    加速度応答スペクトル")
        fp.WriteLine("$0                  WAVE_PRN5.PZK")

        fp.Close()
    End Sub
    '
    Private Sub myPainting_入力応答スペクトル(ByVal g As System.Drawing.Graphics)
        ' Draws the log-log grid for a 380x378 plot and then the spectrum polyline. Bounds are
        ' reread from the text boxes, so editing them rescales an already computed curve without
        ' recomputing it.
        Dim kei As New Pen(Color.LightGray)
        g.Clear(Color.White)
        Pic_入力応答スペクトル.Refresh()
        '
        Dim i, ss As Integer
        Dim sk As Double, scale As Double
        '
        Dim sx1 As Double = 380.0#
        ' Plot width and height in pixels; the frame below is drawn one pixel inside them.
        Dim sy1 As Double = 378.0#

        Dim y_max_log As Double, x_max_log As Double
        Dim x_tm1 As Integer, y_tm1 As Integer
        Dim x_tm2 As Integer, y_tm2 As Integer

        ' Local bounds shadow the class fields, with the same fallbacks as Btn_0601.
        Dim xmin As Double
        Dim xmax As Double
        Dim ymin As Double
        Dim ymax As Double
        '
        xmin = 0.1
        xmax = Val(Txt_0402.Text)
        ymin = 0.1
        ymax = Val(Txt_0401.Text)
        If xmin >= xmax Then
            xmax = 10.0#
        End If
        If ymin >= ymax Then
            ymax = 1000.0#

        End If
        '
        x_max_log = sx1 / (Math.Log10(xmax) - Math.Log10(xmin))
        '
        For i = -6 To 4
            ' Decades from 1e-6 to 1e4. Only decade starts within the range get lines, at 2x
            ' through 10x that start; lines past the range fall outside the bitmap.
            scale = 10.0# ^ i
            '対数横軸目盛線
            If (scale < xmin) Or (scale > xmax) Then GoTo ER0
            sk = scale
            y_tm1 = sy1
            For ss = 1 To 9
                sk = sk + scale
                ' The x position is measured back from the right edge. With range 0.1..10 there
                ' are 190 px per decade, so T = 1 lands at x = 190.
                x_tm2 = sx1 - ((Math.Log10(xmax) - Math.Log10(sk)) * x_max_log)
                g.DrawLine(kei, x_tm2, 0, x_tm2, y_tm1)
            Next ss
ER0:
        Next i
        '
        y_max_log = sy1 / (Math.Log10(ymax) - Math.Log10(ymin))
        '
        For i = -6 To 4
            scale = 10.0# ^ i
            '対数横軸目盛線

            If (scale < ymin) Or (scale > ymax) Then GoTo ER1
            x_tm2 = sx1
            sk = scale
            For ss = 1 To 9
                sk = sk + scale
                ' The y position grows downward from ymax. With range 0.1..1000 there are 94.5 px
                ' per decade, so 100 lands at y = 94.5.
                y_tm2 = (Math.Log10(ymax) - Math.Log10(sk)) * y_max_log
                g.DrawLine(kei, 0, y_tm2, x_tm2, y_tm2)
            Next ss
ER1:
        Next i
        kei.Color = Color.Black
        g.DrawLine(kei, 0, 0, 0, 377)
        g.DrawLine(kei, 0, 0, 379, 0)
        g.DrawLine(kei, 0, 377, 379, 377)
        g.DrawLine(kei, 379, 0, 379, 377)
        Pic_入力応答スペクトル.Refresh()
        ' Stops after the frame when there is no curve: before any load, or after a load reset the
        ' arrays.
        If dat1 Is Nothing OrElse dat1.Length = 1 Then Exit Sub
        '
        'プロット
        x_tm1 = sx1 - ((Math.Log10(xmax) - Math.Log10(pit(0))) * x_max_log)
        y_tm1 = (Math.Log10(ymax) - Math.Log10(dat1(0))) * y_max_log
        '
        For i = 1 To dat1.Length - 2
            ' Joins consecutive (period, value) points, with dat1(0) as the start point.
            x_tm2 = sx1 - ((Math.Log10(xmax) - Math.Log10(pit(i))) * x_max_log)
            y_tm2 = (Math.Log10(ymax) - Math.Log10(dat1(i))) * y_max_log
            g.DrawLine(kei, x_tm1, y_tm1, x_tm2, y_tm2)
            x_tm1 = x_tm2
            y_tm1 = y_tm2
        Next i
        Pic_入力応答スペクトル.Refresh()
    End Sub
    '
    Private Sub myPainting_入力応答スペクトル軸値(ByVal g As System.Drawing.Graphics)
        ' Writes the decade labels and the axis title. Offsets of +57 in x and +4 in y match the
        ' spectrum plot being pasted at (60,12) by Print.
        Dim kei As New Pen(Color.Black)

        g.Clear(SystemColors.Control)
        Pic_入力応答スペクトル軸値.Refresh()
        '
        Dim i, ss As Integer
        Dim sk As Double, scale As Double
        '
        Dim sx1 As Double = 380.0#
        Dim sy1 As Double = 378.0#

        Dim y_max_log As Double, x_max_log As Double
        Dim x_tm1 As Integer, y_tm1 As Integer
        Dim x_tm2 As Integer, y_tm2 As Integer
        Dim suu As String
        Dim suu2 As String

        Dim xmin As Double
        Dim xmax As Double
        Dim ymin As Double
        Dim ymax As Double
        '
        xmin = 0.1
        xmax = Val(Txt_0402.Text)
        ymin = 0.1
        ymax = Val(Txt_0401.Text)
        If xmin >= xmax Then
            xmax = 10.0#
        End If
        If ymin >= ymax Then
            ymax = 1000.0#

        End If
        Dim fnt As New Font("ＭＳ ゴシック", 9)

        x_max_log = sx1 / (Math.Log10(xmax) - Math.Log10(xmin))
        '
        For i = -6 To 4
            scale = 10.0# ^ i
            If (scale < xmin) Or (scale > xmax) Then GoTo ER0
            sk = scale
            y_tm1 = sy1
            ' Each extra character moves the label 3.6 px left, keeping it roughly centred on its
            ' decade line.
            x_tm2 = sx1 - ((Math.Log10(xmax) - Math.Log10(sk)) * x_max_log)
            suu = sk.ToString()
            g.DrawString(sk.ToString(), fnt, Brushes.Black, _
            x_tm2 + 57 - CInt((Len(suu) - 1) * 9 * 0.4), y_tm1 + 17)
ER0:
        Next i
        '
        y_max_log = sy1 / (Math.Log10(ymax) - Math.Log10(ymin))
        '
        For i = -6 To 4
            scale = 10.0# ^ i
            If (scale < ymin) Or (scale > ymax) Then GoTo ER1
            sk = scale
            x_tm1 = sx1
            ' Holds a y position even though it is named x_tm2.
            x_tm2 = (Math.Log10(ymax) - Math.Log10(sk)) * y_max_log

            ' Right-aligns the label to six characters.
            suu2 = Space(6 - Len(sk.ToString)) + sk.ToString

            g.DrawString(suu2, fnt, Brushes.Black, 18, x_tm2 + 4)

ER1:
        Next i

        g.DrawString("周期（秒）", fnt, Brushes.Black, 230, 410)

        Pic_入力応答スペクトル軸値.Refresh()
    End Sub
    '
    Private Sub Txt_0401_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0402.TextChanged, Txt_0401.TextChanged
        '起動時は描画しない
        '
        If Me.Visible Then
            ' Only draws once the form is visible, by which time Load has assigned the bitmaps
            ' that FromImage needs.
            Dim g As System.Drawing.Graphics
            g = System.Drawing.Graphics.FromImage(Pic_入力応答スペクトル.Image)
            myPainting_入力応答スペクトル(g)
            g.Dispose()
            g = System.Drawing.Graphics.FromImage(Pic_入力応答スペクトル軸値.Image)
            myPainting_入力応答スペクトル軸値(g)
            g.Dispose()
        End If
    End Sub
    '
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Saves the spectrum as comma-separated period,value rows under two header lines, in
        ' Shift_JIS.
        On Error GoTo L0
        Form1.SaveFileDialog2.InitialDirectory = ""
        Form1.SaveFileDialog2.FileName = "無題.txt"
        '
        Form1.SaveFileDialog2.Filter = "波形ﾌｧｲﾙ(*.txt)|*.txt"
        '
        If Form1.SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        '
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        '
        Dim st_txt As String
        st_txt = Form1.SaveFileDialog2.FileName
        On Error GoTo L0
        '
        ' ファイルオープン
        Dim fp As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(st_txt, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim i As Integer
        '
        fp.WriteLine("加速度応答スペクトル")
        ' Records the damping text as currently shown, which may differ from the value used in the
        ' calculation.
        fp.WriteLine("減衰定数=" + Txt_0403.Text)
        ' Writes the computed rows: 990, or the sample count when it is smaller. Any error jumps
        ' to L0 without the confirmation message.
        For i = 0 To UBound(pit) - 1
            ' After a load without a calculation, pit has a single slot, so no rows are written.
            fp.WriteLine(pit(i).ToString + "," + dat1(i).ToString)
        Next

        fp.Close()
        '
        MsgBox(st_txt + "を作成しました", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "確認")
        '
        Exit Sub
' Errors close the file if it was opened and restore the folder, with no message.
L0:
        If fp IsNot Nothing Then fp.Close()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    '
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    '
    Private Sub Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print.Click
        '
        ChDrive(DYN_PATH)
        ' The report source exists only after Btn_0601 and is deleted on each load.
        ChDir(DYN_PATH)
        '
        If Dir("WAVE_EDIT.PDR") = "" Then
            MsgBox("未計算の為、印刷する帳票はありません。", MsgBoxStyle.Information, "帳票印刷")
            Exit Sub
        End If

        Dim g2 As System.Drawing.Graphics

        '合成は加速度時刻歴軸値に行う
        g2 = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        ' (56,27) places waveform origin (5,96) on axis origin (61,123). The overlay stays in the
        ' axis bitmap, and repeating it at the same offset draws the same picture.
        g2.DrawImage(Pic_加速度時刻歴.Image, New Point(56, 27))
        Pic_加速度時刻歴軸値.Refresh()
        'Bitmapファイルに書き出してみる
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形.BMP", Imaging.ImageFormat.Bmp)
        ' The bitmaps are saved to the current folder, DYN_PATH, next to the report source.
        g2.Dispose()

        '入力応答スペクトルの合成は入力応答スペクトル軸値に行う
        Dim gx As System.Drawing.Graphics

        gx = System.Drawing.Graphics.FromImage(Pic_入力応答スペクトル軸値.Image)
        ' The spectrum is pasted at (60,12), and the image of the axis-name picture box at
        ' (6,126).
        gx.DrawImage(Pic_入力応答スペクトル.Image, New Point(60, 12))
        gx.DrawImage(Pic_入力応答スペクトル軸名称.Image, New Point(6, 126))
        Pic_入力応答スペクトル軸値.Refresh()
        'Bitmapファイルに書き出してみる
        Pic_入力応答スペクトル軸値.Image.Save("補正後の波形.BMP", Imaging.ImageFormat.Bmp)
        gx.Dispose()

        '
        FileCopy("WAVE_EDIT.PDR", "WAVE_EDIT.PDT")
        '
        Me.Enabled = False

        ' The viewer opens a copy, WAVE_EDIT.PDT. The form is disabled while it is polled every 10
        ' ms until it exits.
        Dim p As System.Diagnostics.Process
        'プロセスの開始
        p = System.Diagnostics.Process.Start _
            ("VIEWAEC2007.EXE", "/PDTOPEN=WAVE_EDIT.PDT")

        '終了しているか調べながら待機
        Do While p.HasExited = False
            '0.01秒待機
            p.WaitForExit(10)
        Loop

        '終了コードを取得
        Dim exit_code As Integer = p.ExitCode
        'プロセスに関連付けられたすべてのリソースを解放
        p.Close()
        p.Dispose()
        ' On a nonzero exit code the form is re-enabled and the copy is not written back.
        If exit_code = 0 Then
        Else
            Me.Enabled = True
            Me.Activate()
            MsgBox("帳票印刷にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If

        ' On success the PDT is copied back over the PDR.
        Me.Enabled = True
        Me.Activate()
        '
        FileCopy("WAVE_EDIT.PDT", "WAVE_EDIT.PDR")
    End Sub
    '
    Private Sub Txt_0403_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0403.TextChanged
    End Sub
    '                          ↓テキストボックスのイベント設定
    Private Sub Txt_0403_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Txt_0403.MouseDown, _
                                                                                                                       Txt_0402.MouseDown, _
                                                                                                                       Txt_0401.MouseDown
        '共通仕様選択イベント

        Dim MyTextBox As System.Windows.Forms.TextBox
        ' The first click after focus selects all the text. Later clicks place the caret normally
        ' until LostFocus clears Select_Mode.
        MyTextBox = CType(sender, System.Windows.Forms.TextBox)
        If Select_Mode = False Then
            MyTextBox.SelectAll()
            Select_Mode = True
        End If
    End Sub
    '
    Private Sub Txt_0403_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0403.LostFocus
        '共通仕様ロストフォーカスイベント
        Dim MyTextBox As System.Windows.Forms.TextBox
        MyTextBox = CType(sender, System.Windows.Forms.TextBox)

        ' Normalises the damping to two decimals; non-numeric text becomes 0.00.
        MyTextBox.Text = Format(Val(MyTextBox.Text), "0.00")
        Select_Mode = False
    End Sub
    '
    Private Sub Txt_0402_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0402.LostFocus, _
                                                                                                            Txt_0401.LostFocus
        '共通仕様ロストフォーカスイベント
        Dim MyTextBox As System.Windows.Forms.TextBox
        MyTextBox = CType(sender, System.Windows.Forms.TextBox)

        ' The bound boxes are not reformatted; only the select-all flag is cleared.
        Select_Mode = False
    End Sub
End Class
