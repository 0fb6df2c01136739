' Loads an acceleration time history from a text file, plots it, runs CalKh.exe to compute its
' Fourier spectrum, plots that spectrum on log-log axes, and then saves or prints the results.
' Button3 reads the file into the shared dwav_NS and dcnt values and draws the time history.
' Btn_0601 writes those samples to files, runs the external program, reads fu_spc.csv into pit,
' dat and cnt, redraws the spectrum and writes the WAVE_EDIT.PDR report definition that
' Print_Click requires. Every painting routine draws into the bitmaps created in Dialog20_Load, so
' Load must run first. Each plot routine has an axis routine that repeats its scale arithmetic so
' that ticks and curve line up.
Imports System.IO     'StreamWriter
Imports System.Text   'Encoding
Imports System.Math


Public Class Dialog20
    ''' <summary>
    ''' Folder shown when the open dialog starts; after a successful pick it holds the full path of
    ''' the chosen file.
    ''' </summary>
    Dim Wave_path As String
    Dim bmap_加速度時刻歴 As Bitmap
    Dim bmap_加速度時刻歴軸値 As Bitmap
    Dim bmap_出力フーリエスペクトル As Bitmap
    Dim bmap_出力フーリエスペクトル軸値 As Bitmap
    ''' <summary>
    ''' Spectrum read from fu_spc.csv: pit holds frequencies and dat amplitudes, both used from
    ''' index 0 to cnt - 1. When cnt is 0 there is no spectrum, and the spectrum plot then draws
    ''' only its grid and frame.
    ''' </summary>
    Dim dat() As Double
    Dim pit() As Double
    Dim cnt As Long

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Each PictureBox gets a bitmap of its own size as its Image, because every painting routine
    ''' draws through Graphics.FromImage on that Image. Drawing before this runs would fail.
    ''' </summary>
    Private Sub Dialog20_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '①Pictureの大きさのBitmapを作成する
        bmap_加速度時刻歴 = New Bitmap(Pic_加速度時刻歴.Size.Width, Pic_加速度時刻歴.Size.Height)
        Pic_加速度時刻歴.Image = bmap_加速度時刻歴
        bmap_加速度時刻歴軸値 = New Bitmap(Pic_加速度時刻歴軸値.Size.Width, Pic_加速度時刻歴軸値.Size.Height)
        Pic_加速度時刻歴軸値.Image = bmap_加速度時刻歴軸値

        '①Pictureの大きさのBitmapを作成する
        bmap_出力フーリエスペクトル = New Bitmap(Pic_出力フーリエスペクトル.Size.Width, Pic_出力フーリエスペクトル.Size.Height)
        Pic_出力フーリエスペクトル.Image = bmap_出力フーリエスペクトル
        bmap_出力フーリエスペクトル軸値 = New Bitmap(Pic_出力フーリエスペクトル軸値.Size.Width, Pic_出力フーリエスペクトル軸値.Size.Height)
        Pic_出力フーリエスペクトル軸値.Image = bmap_出力フーリエスペクトル軸値

    End Sub


    ''' <summary>
    ''' Reads a wave file in which the first number is the sample count, the second the time step in
    ''' seconds and the rest the samples. It stores them in dwav_NS and dcnt, redraws the time
    ''' history, clears any earlier spectrum and removes the old report file.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim filenameWave As String
        Dim filenamew_nowave As String
        Dim strA As System.IO.StreamReader
        Dim i As Long
        Dim k As Integer
        Dim l As Long

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' While the open dialog is set up and shown, any error goes to L3, which only restores the
        ' working directory and shows no message.
        On Error GoTo L3

        ''設定されていなければWAVE_DATAを初期パス
        ''設定されていればその場所を初期パス
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = Nothing Then
            Wave_path = DYN_PATH & "\WAVE_DATA"

        Else
            ' The last file opened is cut back to its folder, up to and including the final
            ' backslash. "C:\W\a.txt" has k = 10, the loop stops at i = 5, and Left gives "C:\W\".
            ' With no backslash, i ends at k and the result is empty.
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")
            k = Len(Wave_path)
            For i = 0 To k - 1
                If "\" = Mid(Wave_path, k - i, 1) Then Exit For
            Next
            Wave_path = Strings.Left(Wave_path, k - i)
        End If

        OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        OpenFileDialog3.Filter = "すべてのファイル (*.*)|*.*"
        If OpenFileDialog3.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        Else
            Wave_path = OpenFileDialog3.FileName
        End If
        On Error GoTo 0
        filenameWave = OpenFileDialog3.FileName
        FreeFile()
        ' From here on, any runtime error jumps to L1, which shows the read-failure message and
        ' zeroes the counts.
        On Error GoTo L1
        k = Len(filenameWave)
        For i = 0 To k - 1
            If "\" = Mid(filenameWave, k - i, 1) Then Exit For
        Next
        ' The same backward scan gives the number of characters after the last backslash, so Right
        ' returns the bare file name, for example "a.txt".
        filenamew_nowave = Strings.Right(filenameWave, i)
        dwav.title = filenamew_nowave

        lbl_title.Text = ""
        strA = My.Computer.FileSystem.OpenTextFileReader(filenameWave, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim temp As Double
        Dim st As String()

        temp = 0
        k = 0
        Do Until strA.EndOfStream
            ' Tabs and spaces become commas, so values can be split by any mix of these. Each
            ' non-empty token is then used by its running position k, whatever line it is on.
            st = strA.ReadLine.Trim(" ").Replace(vbTab, ",").Replace(" ", ",").Split(",")
            For l = 0 To st.Count - 1
                If Not st(l).Equals("") Then
                    If k = 0 Then
                        dcnt.wsns = Val(st(l))
                        ' Counts above 32768 jump to L2 before any array is sized.
                        If dcnt.wsns > 32768 Then
                            GoTo L2
                        End If
                        ' The upper bound is wsns, so the array has wsns + 1 slots, and samples
                        ' fill indices 0 to wsns - 1.
                        ReDim dwav_NS.dat(CInt(dcnt.wsns))

                    ElseIf k = 1 Then
                        dwav_NS.tim = Val(st(l))
                    Else
                        dwav_NS.dat(k - 2) = Val(st(l))
                        If Abs(temp) < Abs(dwav_NS.dat(k - 2)) Then
                            temp = Abs(dwav_NS.dat(k - 2))
                            ' The peak time counts samples from 1. With tim = 0.01 and the largest
                            ' absolute value at index 2, max_tim is 0.01 × 3 = 0.03 s.
                            dwav_NS.max_tim = dwav_NS.tim * (k - 2 + 1)
                            dwav_NS.max_wav = dwav_NS.dat(k - 2)
                        End If
                    End If

                    k += 1
                    ' Reading stops after the count, the step and wsns samples, so any later text
                    ' is ignored. If the file ends sooner, the unread slots keep the zeros from
                    ' ReDim.
                    If k = dcnt.wsns + 2 Then
                        GoTo L0

                    End If
                End If
            Next
        Loop
L0:
        strA.Close()

        ' The path is saved so that the next open starts in this file's folder.
        SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' Deleting the report file makes Print_Click refuse until Btn_0601 has computed a spectrum
        ' for this new wave.
        If Dir("WAVE_EDIT.PDR") <> "" Then Kill("WAVE_EDIT.PDR")

        lbl_title.Text = filenamew_nowave
        Dim gra As Graphics = Graphics.FromImage(Pic_加速度時刻歴.Image)
        Call myPainting_加速度時刻歴(gra)
        gra.Dispose()
        gra = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        Call myPainting_加速度時刻歴軸値(gra)
        gra.Dispose()

        ' The spectrum arrays are emptied and cnt is set to 0, so the spectrum panes redraw as a
        ' blank grid rather than the previous wave's curve.
        ReDim dwav_AS.dat(0)
        ReDim dat(0)
        ReDim pit(0)
        cnt = 0

        gra = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
        Call myPainting_出力フーリエスペクトル(gra)
        gra.Dispose()
        gra = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        Call myPainting_出力フーリエスペクトル軸値(gra)
        gra.Dispose()

        ' The time step and count are checked only after the plot is drawn. A step below 0.001 s
        ' or no samples ends at L1 with the error message.
        If dwav_NS.tim < 0.001 Or dcnt.wsns < 1 Then GoTo L1
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Me.TabControl1.SelectedTab = TabPage1
        Exit Sub

' L1 and L2 differ only in their message. Both reset the sample count, the peak values and the
' title so that later drawing treats the wave as empty.
L1:
        'ファイルを閉じる
        If strA IsNot Nothing Then strA.Close()
        ' エラー時の処理
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", vbCritical + vbMsgBoxSetForeground, "異常終了")

        dcnt.ws = 0
        dcnt.wsns = 0
        dwav.max_tim = 0
        dwav.max = 0
        dwav.max_wav = 0
        dwav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

L2:
        'ファイルを閉じる
        strA.Close()
        ' エラー時の処理
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", vbCritical + vbMsgBoxSetForeground, "異常終了")

        dcnt.ws = 0
        dcnt.wsns = 0
        dwav.max_tim = 0
        dwav.max = 0
        dwav.max_wav = 0
        dwav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

L3:
        ' エラー時の処理
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub


    ''' <summary>
    ''' Draws the time history in plot coordinates with baseline y = 96 and left margin x = 5.
    ''' Print_Click later pastes this bitmap at (56, 27) onto the axis bitmap.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴(ByVal g As System.Drawing.Graphics)
        Dim i As Integer
        Dim ypmax_old As Double
        Dim ypmax As Integer
        Dim x_pitch As Double
        Dim wave_pitch As Double
        Dim w As Long
        Dim xo As Double
        Dim yo As Double
        Dim x0, y0 As Double
        Dim x1, y1 As Double
        Dim pen_hsen01 As New System.Drawing.Pen(Color.Black)
        Dim fnt As New Font("ＭＳ ゴシック", 9.0!)
        Dim mas As Double

        g.Clear(Color.White)
        Pic_加速度時刻歴.Refresh()

        '印刷用処理***********************************************************
        If dcnt.wsns > 1 Then
            ypmax = 0
            ypmax_old = 0.0#
            ' ypmax becomes the largest absolute sample, converted to an integer.
            For i = 0 To dcnt.wsns - 1
                If ypmax < Abs(dwav_NS.dat(i)) Then
                    ypmax = CInt(Abs(dwav_NS.dat(i)))
                End If

            Next
            mas = 1
            ' When max_sw is 1, the curve is scaled so that its peak equals dwav_NS.max. mas is
            ' the scaling factor, and ypmax becomes that target so the axis range follows it.
            If dwav_NS.max_sw = 1 Then
                mas = dwav_NS.max / (ypmax)
                ypmax = CInt(dwav_NS.max)

            End If

            ' The axis limit is the next multiple of 100 strictly above the peak: 350 gives 400,
            ' and 400 gives 500. From 2000 upward the step is 1000 instead, so 2350 gives 3000.
            For i = 0 To 10000 Step 100
                If (i * 1.0#) > ypmax Then
                    ypmax_old = (i * 1.0#)
                    Exit For
                End If
            Next
            If ypmax >= 2000 Then
                For i = 0 To 10000 Step 1000
                    If (i * 1.0#) > ypmax Then
                        ypmax_old = (i * 1.0#)
                        Exit For
                    End If
                Next
            End If
            w = 0
            ' w is the duration Int(wsns × tim) rounded up to a multiple of 10 s, up to 3600. For
            ' example, 4096 × 0.01 = 40.96 becomes 40, which gives w = 40.
            For i = 0 To 3600 Step 10
                If Int(dcnt.wsns * dwav_NS.tim) <= i Then
                    w = i
                    Exit For
                End If
            Next
            ' A duration that rounds to 0 s, or one beyond 3600 s, leaves w at 0, and nothing is
            ' drawn.
            If w = 0 Then GoTo L1
            ' 542 px cover w seconds, and 91 px cover ypmax_old gal on each side of the baseline.
            ' With w = 20, one second is 27.1 px.
            x_pitch = 542 / (w)
            wave_pitch = 91 / (ypmax_old)
            xo = 5
            yo = 96
            With pen_hsen01
                .Color = Color.Black
            End With
            For i = 0 To dcnt.wsns - 2
                x0 = xo + x_pitch * (i * dwav_NS.tim)
                x1 = xo + x_pitch * ((i + 1) * dwav_NS.tim)
                y0 = yo - (wave_pitch) * (dwav_NS.dat(i)) * mas
                y1 = yo - (wave_pitch) * (dwav_NS.dat(i + 1)) * mas
                g.DrawLine(pen_hsen01, CInt(x0), CInt(y0), CInt(x1), CInt(y1))
            Next
            ' The peak, its time, the sample count and the step are printed at the upper right of
            ' the plot.
            g.DrawString("最大加速度 " & Format(dwav_NS.max_wav, "####0.000") & "gal", fnt, Brushes.Black, 400, 10)
            g.DrawString("      時間 " & Format(dwav_NS.max_tim, "") & "sec", fnt, Brushes.Black, 400, 24)
            g.DrawString("  データ数 " & Format(dcnt.wsns, "") & "個", fnt, Brushes.Black, 400, 38)
            g.DrawString("      間隔 " & Format(dwav_NS.tim, "") & "sec", fnt, Brushes.Black, 400, 52)
            Pic_加速度時刻歴.Refresh()
        End If
        Exit Sub

L1:
    End Sub


    ''' <summary>
    ''' Draws the grey frame, ticks and labels on which the time-history bitmap is pasted. Its scale
    ''' arithmetic is copied from myPainting_加速度時刻歴 so the ticks match the curve.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴軸値(ByVal g As System.Drawing.Graphics)
        Dim i As Integer
        Dim ypmax_old As Double
        Dim ypmax As Integer
        Dim x_pitch As Double
        Dim wave_pitch As Double
        Dim w As Long
        Dim xo As Double
        Dim yo As Double
        Dim x0_1, y0_1 As Integer
        Dim x1_1, y1_1 As Integer
        Dim s As String
        Dim s_pitch As Integer
        Dim pen_hsen01 As New System.Drawing.Pen(Color.Black)
        Dim mas As Double

        ' The border traces a 632 × 263 px rectangle, which is the assumed size of the axis
        ' picture.
        g.Clear(Color.Gainsboro)
        g.DrawLine(pen_hsen01, 0, 0, 631, 0)
        g.DrawLine(pen_hsen01, 631, 0, 631, 262)
        g.DrawLine(pen_hsen01, 631, 262, 0, 262)
        g.DrawLine(pen_hsen01, 0, 262, 0, 0)

        Pic_加速度時刻歴軸値.Refresh()

        '印刷用処理***********************************************************
        If dcnt.wsns > 1 Then

            ypmax = 0
            ypmax_old = 0.0#
            For i = 0 To dcnt.wsns - 1
                If ypmax < Abs(dwav_NS.dat(i)) Then
                    ypmax = CInt(Abs(dwav_NS.dat(i)))
                End If

            Next

            mas = 1.0
            If dwav_NS.max_sw = 1 Then
                mas = dwav_NS.max / (ypmax)
                ypmax = CInt(dwav_NS.max)
            End If

            For i = 0 To 10000 Step 100
                If (i * 1.0#) > ypmax Then
                    ypmax_old = (i * 1.0#)
                    Exit For
                End If
            Next
            If ypmax >= 2000 Then
                For i = 0 To 10000 Step 1000
                    If (i * 1.0#) > ypmax Then
                        ypmax_old = (i * 1.0#)
                        Exit For
                    End If
                Next
            End If
            w = 0
            For i = 0 To 3600 Step 10
                If Int(dcnt.wsns * dwav_NS.tim) <= i Then
                    w = i
                    Exit For
                End If
            Next


            x_pitch = 542 / (w)
            wave_pitch = 91 / (ypmax_old)
            ' The plot is pasted at (56, 27) and its origin sits at (5, 96), so time 0 falls at x
            ' = 61 and 0 gal at y = 123. The constants below rely on these offsets.
            xo = 53.0
            yo = 221.0
            If w <> 0 Then

                Dim fnt As New Font("ＭＳ ゴシック", 9.0!)

                '４－３．加速度時刻歴の横軸
                s_pitch = 10 '横軸の目盛間隔
                ' The tick step widens with the duration: 10 s up to 100, 20 s up to 200, and 30 s
                ' above that.
                If w > 100 Then '１００を超えたら２０間隔
                    s_pitch = 20
                End If
                If w > 200 Then '２００を超えたら３０間隔
                    s_pitch = 30
                End If
                For i = 0 To CInt(w) Step s_pitch
                    x0_1 = CInt(61 + x_pitch * i)            '目盛の始点Ｘ座標
                    x1_1 = CInt(61 + x_pitch * i)            '目盛の終端Ｘ座標
                    y0_1 = CInt(yo)
                    y1_1 = CInt(yo + 7)                              '目盛の始点、終点Ｙ座標
                    g.DrawLine(pen_hsen01, x0_1, y0_1, x1_1, y1_1)            '目盛描画
                    ' Labels are padded with spaces to five characters, so numbers of different
                    ' widths end at the same place.
                    s = Space(5 - Len(Format(i, "###0"))) & i.ToString
                    g.DrawString(s, fnt, Brushes.Black, x0_1 - 26, y1_1 + 2)    '文字描画
                Next
                g.DrawString("(秒)", fnt, Brushes.Black, 600, y1_1 + 14)

                '４－３．加速度時刻歴の縦軸

                If Int(ypmax_old) <= 50.0# Then
                    ' The vertical tick step depends on the axis limit: 25 up to 50 gal, 50 up to
                    ' 100, 1000 from 2000, and 100 otherwise.
                    s_pitch = 25 '縦軸の目盛間隔
                ElseIf Int(ypmax_old) <= 100.0# Then
                    s_pitch = 50 '縦軸の目盛間隔
                ElseIf Int(ypmax_old) <= 200.0# Then
                    s_pitch = 100 '縦軸の目盛間隔
                ElseIf Int(ypmax_old) <= 400.0# Then
                    s_pitch = 100 '縦軸の目盛間隔
                ElseIf Int(ypmax_old) >= 2000.0# Then
                    s_pitch = 1000 '縦軸の目盛間隔
                Else
                    s_pitch = 100 '縦軸の目盛間隔
                End If

                '縦軸上側の描画
                For i = 0 To Int(ypmax_old) Step s_pitch
                    x0_1 = CInt(xo)
                    x1_1 = CInt(xo - 7)
                    ' The vertical position uses the same wave_pitch as the curve, measured from y
                    ' = 123, which is the pasted baseline.
                    y0_1 = CInt(123 - wave_pitch * i)
                    y1_1 = y0_1
                    g.DrawLine(pen_hsen01, x0_1, y0_1, x1_1, y1_1)
                    s = Space(5 - Len(Format(i, "####0"))) & i.ToString
                    g.DrawString(s, fnt, Brushes.Black, x1_1 - 34, y1_1 - 5)    '文字描画
                Next
                ' This loop draws the negative ticks downward from 0, so the zero tick is drawn
                ' twice.
                For i = 0 To Int(-ypmax_old) Step -s_pitch
                    x0_1 = CInt(xo)
                    x1_1 = CInt(xo - 7)
                    y0_1 = CInt(123 - wave_pitch * i)
                    y1_1 = y0_1
                    g.DrawLine(pen_hsen01, x0_1, y0_1, x1_1, y1_1)
                    s = Space(5 - Len(Format(i, "####0"))) & i.ToString
                    g.DrawString(s, fnt, Brushes.Black, x1_1 - 34, y1_1 - 5)    '文字描画
                Next
                g.DrawString("(gal)", fnt, Brushes.Black, x0_1 - 35, 13)
                g.DrawLine(pen_hsen01, 53, 32, 53, 213)                   '２－１－５．縦軸目盛の縦線
                g.DrawLine(pen_hsen01, 61, 221, 603, 221)

                Pic_加速度時刻歴軸値.Refresh()
            End If
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints only after Btn_0601 has written WAVE_EDIT.PDR. It builds the two composite images,
    ''' hands a copy of the report to the external viewer, and copies that file back only on
    ''' success.
    ''' </summary>
    Private Sub Print_Click(sender As Object, e As EventArgs) Handles Print.Click
        Dim gra As Graphics
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        If Dir("WAVE_EDIT.PDR") = "" Then
            MsgBox("未計算の為、印刷する帳票はありません。", vbInformation, "帳票印刷")
            Exit Sub

        End If

        '２－１．計算時刻歴の軸
        gra = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        ' Pasting puts the curve into the axis bitmap itself, so the axis image keeps the curve
        ' until the axis routine clears it.
        gra.DrawImage(Pic_加速度時刻歴.Image, New Point(56, 27))
        Pic_加速度時刻歴軸値.Refresh()
        ' The BMP is written to the current directory, which was just set to DYN_PATH. The file
        ' name is the one the report viewer is given to read.
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        gra.Dispose()

        '２－２．計算時刻歴波形の軸
        gra = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        gra.DrawImage(Pic_出力フーリエスペクトル.Image, New Point(60, 12))
        gra.DrawImage(Pic_出力フーリエスペクトル軸名称.Image, New Point(6, 126))
        Pic_出力フーリエスペクトル軸値.Refresh()
        Pic_出力フーリエスペクトル軸値.Image.Save("補正後の波形.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        gra.Dispose()

        ' The viewer receives a copy, and the original is replaced only when the viewer exits with
        ' code 0.
        FileCopy("WAVE_EDIT.PDR", "WAVE_EDIT.PDT")

        Me.Enabled = False

        ' The form is disabled while the viewer runs. The loop waits 10 ms at a time until the
        ' process ends, so the dialog cannot be used in between.
        Dim ps = Process.Start("VIEWAEC2007.EXE", "/PDTOPEN=WAVE_EDIT.PDT")

        Do Until ps.HasExited = True
            ps.WaitForExit(10)
        Loop

        Dim ec As Integer = ps.ExitCode
        ps.Close()
        ps.Dispose()

        If ec <> 0 Then
            Me.Enabled = True
            Me.Activate()
            MsgBox("帳票印刷にて異常終了しました。", vbExclamation, "エラー")
            Exit Sub
        End If

        Me.Enabled = True
        Me.Activate()

        FileCopy("WAVE_EDIT.PDT", "WAVE_EDIT.PDR")


    End Sub


    ''' <summary>
    ''' Computes the Fourier spectrum by writing the current wave to jsn_dat.jsn and wave_ans and
    ''' running CalKh.exe. It then reads fu_spc.csv back, plots it and writes the report definition.
    ''' Any runtime error goes to L0.
    ''' </summary>
    Private Sub Btn_0601_Click(sender As Object, e As EventArgs) Handles Btn_0601.Click

        Dim strA As System.IO.StreamReader    '読込用のファイルを開く
        Dim strB As System.IO.StreamWriter    '書込み用のファイルを開く
        Dim gra As Graphics
        Dim bingo As String

        Dim Fname1 As String
        Dim s As String      '作業用
        Dim k As Long
        Dim st As String()   '作業用


        ' A SP_MODE of -1 blocks the calculation entirely.
        If SP_MODE = -1 Then
            MsgBox("評価版モードでは本機能は動作しません。" & vbCrLf &
                "モードを変更するには、『ヘルプ』－『バージョン情報』－『ユーザー登録』で設定を行ってください。",
                vbInformation, "評価版")
            Exit Sub
        End If

        On Error GoTo L0

        ' bingo holds the message for the current stage, so L0 reports calculation failures and
        ' read failures differently.
        bingo = "加速度フーリエスペクトルの算出にて異常終了しました。"
        'jsn_dat.jsn Writing

        With My.Computer.FileSystem.OpenTextFileWriter("jsn_dat.jsn", False, New System.Text.UTF8Encoding(False))

            .WriteLine(Format(dwav_NS.tim, ""))
            .WriteLine("-1,1")
            .Close()
        End With

        '  Kh.exe実行用　データ作成

        With My.Computer.FileSystem.OpenTextFileWriter("wave_ans", False, New System.Text.UTF8Encoding(False))
            ' The header line is the sample count followed by the time step, and then comes one
            ' sample per line.
            .WriteLine(Format(dcnt.wsns, " #####") & Format(dwav_NS.tim, "         0.00 "))

            For k = 0 To dcnt.wsns - 1
                .WriteLine(dwav_NS.dat(k).ToString)
            Next
            .Close()
        End With


        Me.Enabled = False

        ' The program runs with the current directory left by earlier steps, and it is expected to
        ' write fu_spc.csv. The form stays disabled until the process exits.
        Dim ps01 = Process.Start("CalKh.exe")

        Do Until ps01.HasExited = True
            ps01.WaitForExit(10)
        Loop

        Dim ec As Integer = ps01.ExitCode
        ps01.Close()
        ps01.Dispose()

        If ec <> 0 Then
            Me.Enabled = True
            Me.Activate()
            MsgBox("加速度フーリエスペクトルの算出にて異常終了しました。", vbExclamation, "エラー")
            Exit Sub
        End If

        Me.Enabled = True
        Me.Activate()

        ChDrive(DYN_PATH)   '現在のパスをアプリケーションの基準パスに変更
        ChDir(DYN_PATH)

        bingo = "加速度フーリエスペクトル読込みにてエラーが発生しました。"

        ' The first line gives the number of points, and each later line is "frequency,amplitude".
        ' The arrays are sized to that count plus one, and only indices 0 to cnt - 1 are filled.
        strA = My.Computer.FileSystem.OpenTextFileReader("fu_spc.csv", System.Text.Encoding.GetEncoding("shift_jis"))    '読込開始
        s = strA.ReadLine   '最初の１行はデータ件数
        cnt = Val(s)
        ReDim pit(cnt)
        ReDim dat(cnt)
        For k = 0 To cnt - 1
            s = strA.ReadLine
            st = s.Split(",")

            pit(k) = Val(st(0))
            dat(k) = Val(st(1))
        Next

        strA.Close()
        gra = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
        Call myPainting_出力フーリエスペクトル(gra)
        gra.Dispose()
        gra = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        Call myPainting_出力フーリエスペクトル軸値(gra)
        gra.Dispose()

        Me.TabControl1.SelectedTab = TabPage2
        ' Writing this file is what allows Print_Click to run. Its lines name the page layout and
        ' the two plot files that the viewer assembles.
        strB = My.Computer.FileSystem.OpenTextFileWriter("WAVE_EDIT.PDR", False, System.Text.Encoding.GetEncoding("shift_jis"))

        strB.WriteLine("地震波形の編集")
        ' The second line joins the date and time parts of dinf, each passed through moji with
        ' width 4, followed by eight spaces and dinf.df.
        Fname1 = moji(4, Format(dinf.dt(0), "")) & moji(4, Format(dinf.dt(1), ""))
        Fname1 = Fname1 & moji(4, Format(dinf.dt(2), "")) & moji(4, Format(dinf.tm(0), "")) & moji(4, Format(dinf.tm(1), ""))
        Fname1 = Fname1 & moji(4, Format(dinf.tm(2), "")) & Space(8) & dinf.df
        strB.WriteLine(Fname1 & "")
        strB.WriteLine("$N0 地震波形の編集")
        strB.WriteLine("$0  V2_GYO01.PFM")
        strB.WriteLine("0   地震波形の編集")
        strB.WriteLine("$0  V2_GYO01.PFM")
        strB.WriteLine("$0  V2_GYO01.PFM")
        strB.WriteLine("0   【地震波から加速度フーリエスペクトルを算出します】")
        strB.WriteLine("$0  V2_GYO01.PFM")
        strB.WriteLine("$0  V2_GYO01.PFM")
        strB.WriteLine("0    加速度時刻歴波形")
        strB.WriteLine("$0                  WAVE_PRN0.PZK")
        strB.WriteLine("$0  V2_GYO01.PFM")
        strB.WriteLine("0    加速度フーリエスペクトル")
        strB.WriteLine("$0                  WAVE_PRN5.PZK")
        strB.Close()
        Exit Sub
' The form is re-enabled here, because the error may have happened while it was disabled for
' CalKh.exe.
L0:
        If strA IsNot Nothing Then strA.Close()
        If strB IsNot Nothing Then strB.Close()
        Me.Enabled = True
        Me.Activate()
        MsgBox(bingo, vbExclamation, "エラー")


    End Sub

    ''' <summary>
    ''' Draws the spectrum on log-log axes in a 380 × 378 area. Frequency runs from 0.1 Hz to the
    ''' value in Txt_0507, and amplitude from 0.1 to the value in Txt_0506.
    ''' </summary>
    Private Sub myPainting_出力フーリエスペクトル(ByVal g As System.Drawing.Graphics)
        Dim i As Integer
        Dim j As Integer
        Dim decade As Double
        Dim pit1 As Double
        Dim dat1 As Double
        Dim x0, y0 As Integer                         '線分の始点座標
        Dim x1, y1 As Integer                         '線分の終点座標
        Dim pen_hsen01 As New System.Drawing.Pen(Color.LightGray)

        Dim m_pic_cw As Double    '軸幅
        Dim m_pic_ch As Double  '軸高さ
        Dim m_px_max As Double
        Dim m_py_max As Double
        Dim m_px_min As Double
        Dim m_py_min As Double
        Dim m_px_scale As Double
        Dim m_py_scale As Double


        g.Clear(Color.White)
        Pic_出力フーリエスペクトル.Refresh()

        m_pic_cw = 380  '軸幅
        m_pic_ch = 378  '軸高さ

        m_px_min = 0.1
        m_px_max = Val(Txt_0507.Text)
        m_py_min = 0.1
        m_py_max = Val(Txt_0506.Text)

        ' An upper limit that is not above the 0.1 minimum, such as empty or invalid text, falls
        ' back to 10 Hz for frequency or 1000 for amplitude.
        If m_px_min >= m_px_max Then
            m_px_max = 10.0#
        End If
        If m_py_min >= m_py_max Then
            m_py_max = 1000.0#
        End If


        ' Pixels per decade come from the width over the number of decades. A maximum of 10 gives
        ' 2 decades, so one decade is 190 px and 1 Hz falls at 380 − 1 × 190 = 190.
        m_px_scale = m_pic_cw / (Log10(m_px_max) - Log10(m_px_min))
        For i = -6 To 4 Step 1
            decade = 10 ^ i
            If decade >= m_px_min Then
                If decade <= m_px_max Then
                    pit1 = decade
                    y0 = CInt(m_pic_ch)
                    ' Light grid lines are drawn at 2 to 10 times each power of ten that lies
                    ' inside the range.
                    For j = 1 To 9 Step 1
                        pit1 = pit1 + decade
                        x0 = CInt(m_pic_cw - (Log10(m_px_max) - Log10(pit1)) * m_px_scale)
                        g.DrawLine(pen_hsen01, x0, 0, x0, y0)
                    Next j
                End If
            End If
        Next

        ' Amplitude runs downward from the top. With a maximum of 1000, 4 decades give 94.5 px per
        ' decade, and a value of 10 falls at y = 2 × 94.5 = 189.
        m_py_scale = m_pic_ch / (Log10(m_py_max) - Log10(m_py_min))
        For i = -6 To 4 Step 1
            decade = 10 ^ i
            If decade >= m_py_min Then
                If decade <= m_py_max Then
                    x0 = CInt(m_pic_cw)
                    dat1 = decade
                    For j = 1 To 9 Step 1
                        dat1 = dat1 + decade
                        y0 = CInt((Log10(m_py_max) - Log10(dat1)) * m_py_scale)
                        g.DrawLine(pen_hsen01, 0, y0, x0, y0)
                    Next j
                End If
            End If
        Next
        With pen_hsen01
            .Color = Color.Black
        End With

        '画面に表示されているグラフの枠線
        g.DrawLine(pen_hsen01, 0, 0, 0, 377)
        g.DrawLine(pen_hsen01, 0, 0, 379, 0)
        g.DrawLine(pen_hsen01, 0, 377, 379, 377)
        g.DrawLine(pen_hsen01, 379, 0, 379, 377)
        Pic_出力フーリエスペクトル.Refresh()
        ' With no spectrum loaded, only the grid and frame are drawn.
        If cnt = 0 Then GoTo L1

        '画面に表示するデータ
        x0 = CInt(m_pic_cw - (Log10(m_px_max) - Log10(pit(0))) * m_px_scale)
        y0 = CInt((Log10(m_py_max) - Log10(dat(0))) * m_py_scale)
        For i = 1 To cnt - 1

            x1 = CInt(m_pic_cw - (Log10(m_px_max) - Log10(pit(i))) * m_px_scale)
            y1 = CInt((Log10(m_py_max) - Log10(dat(i))) * m_py_scale)
            g.DrawLine(pen_hsen01, x0, y0, x1, y1)

            x0 = x1
            y0 = y1

        Next i

        Pic_出力フーリエスペクトル.Refresh()
        Exit Sub
L1:
    End Sub


    ''' <summary>
    ''' Writes the labels at each power of ten using the same limits, fallbacks and scale as
    ''' myPainting_出力フーリエスペクトル, so the labels sit beside its grid lines.
    ''' </summary>
    Private Sub myPainting_出力フーリエスペクトル軸値(ByVal g As System.Drawing.Graphics)

        Dim i As Integer
        Dim decade As Double
        Dim pit1 As Double
        Dim dat1 As Double
        Dim x0, y0 As Integer                         '文字の基点座標
        Dim s As String
        Dim pen_hsen01 As New System.Drawing.Pen(Color.Black)

        Dim m_pic_cw As Double    '軸幅
        Dim m_pic_ch As Double  '軸高さ
        Dim m_px_max As Double
        Dim m_py_max As Double
        Dim m_px_min As Double
        Dim m_py_min As Double
        Dim m_px_scale As Double
        Dim m_py_scale As Double

        g.Clear(SystemColors.Control)
        Pic_出力フーリエスペクトル軸値.Refresh()

        m_pic_cw = 380.0#  '軸幅
        m_pic_ch = 378.0#  '軸高さ

        m_px_min = 0.1
        m_px_max = Val(Txt_0507.Text)
        m_py_min = 0.1
        m_py_max = Val(Txt_0506.Text)
        If m_px_min >= m_px_max Then
            m_px_max = 10.0#
        End If
        If m_py_min >= m_py_max Then
            m_py_max = 1000.0#
        End If
        Dim fnt As New Font("ＭＳ ゴシック", 9.0!)

        m_px_scale = m_pic_cw / (Log10(m_px_max) - Log10(m_px_min))
        For i = -6 To 4 Step 1
            decade = 10 ^ i
            If decade >= m_px_min Then
                If decade <= m_px_max Then
                    pit1 = decade
                    y0 = CInt(m_pic_ch)
                    x0 = CInt(m_pic_cw - (Log10(m_px_max) - Log10(pit1)) * m_px_scale)
                    s = pit1.ToString
                    Dim b As Integer
                    ' Longer labels are moved left by 3.6 px per extra character. For "100", (3 −
                    ' 1) × 9 × 0.4 = 7.2, which is stored as 7.
                    b = (Len(s) - 1) * 9 * 0.4
                    g.DrawString(pit1.ToString, fnt, Brushes.Black, x0 + 57 - b, y0 + 17)    '文字描画
                End If
            End If
        Next

        m_py_scale = m_pic_ch / (Log10(m_py_max) - Log10(m_py_min))
        For i = -6 To 4 Step 1
            decade = 10 ^ i
            If decade >= m_py_min Then
                If decade <= m_py_max Then
                    x0 = CInt(m_pic_cw)
                    dat1 = decade
                    y0 = CInt((Log10(m_py_max) - Log10(dat1)) * m_py_scale)
                    ' Amplitude labels are padded with spaces to six characters, so they end at
                    ' the same place.
                    s = Space(6 - Len(dat1.ToString)) & dat1.ToString
                    g.DrawString(s, fnt, Brushes.Black, 18, y0 + 4)    '文字描画
                End If
            End If
        Next
        g.DrawString("振動数（Hz）", fnt, Brushes.Black, 230, 410)
        Pic_出力フーリエスペクトル軸値.Refresh()

    End Sub

    ''' <summary>
    ''' Either limit box redraws the spectrum and its labels as soon as its text changes. Changes
    ''' made before the form is visible are skipped.
    ''' </summary>
    Private Sub Txt_0506_TextChanged(sender As Object, e As EventArgs) Handles Txt_0506.TextChanged, Txt_0507.TextChanged
        If Me.Visible = True Then
            Dim gra As Graphics = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
            Call myPainting_出力フーリエスペクトル(gra)
            gra.Dispose()
            gra = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
            Call myPainting_出力フーリエスペクトル軸値(gra)
            gra.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Saves the current spectrum through Form1's save dialog as a title line followed by
    ''' "frequency,amplitude" lines. If cnt is 0, only the title is written.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim FileName1 As String
        Dim i As Long
        Dim strB As System.IO.StreamWriter = Nothing
        On Error GoTo L0
        With Form1
            .SaveFileDialog2.InitialDirectory = ""
            .SaveFileDialog2.FileName = "無題.txt"
            .SaveFileDialog2.Filter = "波形ﾌｧｲﾙ(*.txt)|*.txt"
            If .SaveFileDialog2.ShowDialog() = DialogResult.Cancel Then Exit Sub
            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            FileName1 = .SaveFileDialog2.FileName

        End With
        strB = My.Computer.FileSystem.OpenTextFileWriter(FileName1, False, System.Text.Encoding.GetEncoding("shift_jis"))
        With strB

            .WriteLine("加速度フーリエスペクトル")
            For i = 0 To cnt - 1
                .WriteLine(pit(i).ToString & "," & dat(i).ToString)
            Next
            .Close()
        End With
        MsgBox(FileName1 & "を作成しました", vbInformation + vbMsgBoxSetForeground, "確認")

        Exit Sub
L0:
        If strB IsNot Nothing Then strB.Close()
        MsgBox(FileName1 & "を作成できませんでした", vbExclamation + vbMsgBoxSetForeground, "エラー")

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    ''' <summary>
    ''' Select_Mode makes only the first click after entering a limit box select all its text. Later
    ''' clicks place the caret as usual.
    ''' </summary>
    Private Sub Txt_0507_MouseDown(sender As Object, e As MouseEventArgs) Handles Txt_0507.MouseDown, Txt_0506.MouseDown

        Dim o As TextBox = CType(sender, TextBox)
        If Select_Mode = False Then
            o.SelectAll()
            Select_Mode = True
        End If


    End Sub

    ''' <summary>
    ''' Leaving either box clears the flag, so the next click selects all of the text again.
    ''' </summary>
    Private Sub Txt_0507_LostFocus(sender As Object, e As EventArgs) Handles Txt_0507.LostFocus, Txt_0506.LostFocus

        Dim o As TextBox = CType(sender, TextBox)
        Select_Mode = False

    End Sub

End Class
