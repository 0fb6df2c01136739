''' <summary>
''' Loads a ground-acceleration record from a text file into the shared dcnt and dwav_NS state and
''' plots it. It then runs the external CalKh.exe on an exported copy to produce a filtered wave in
''' dwav_AS, plotted against the same vertical range, and can print a report or save the filtered
''' wave. Dialog7_Load must run first, because every painting routine draws through
''' Graphics.FromImage onto the four bitmaps it attaches to the picture boxes. Button1 fills
''' dwav_NS, empties dwav_AS and deletes old SMAC_OUT2 and WAVE_EDIT.PDR files; Btn_0601 then fills
''' dwav_AS and writes WAVE_EDIT.PDR, which Print_Click requires. File names are relative to
''' DYN_PATH, which the button handlers make the current drive and directory before touching files.
''' </summary>
Public Class Dialog7
    ''' <summary>
    ''' Folder shown first in the open dialog, derived from the last file loaded; after a successful
    ''' pick it holds the chosen file's full path.
    ''' </summary>
    Dim Wave_path As String
    ''' <summary>
    ''' Backing images for the four picture boxes, created in Dialog7_Load at each box's size; the
    ''' painters draw into them, and Btn_0601 also draws the trace bitmaps onto the axis bitmaps
    ''' before saving them.
    ''' </summary>
    Dim bmap_加速度時刻歴, bmap_加速度時刻歴軸値, bmap_補正後時刻歴, bmap_補正後時刻歴軸値 As Drawing.Bitmap
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Reads a wave file of whitespace- or comma-separated numbers: the first value is the sample
    ''' count, the second the time step in seconds, and the next count values are the samples, in
    ''' any line layout. It fills dwav_NS, records the peak and redraws all four panels.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' Until the dialog returns, an error only restores the directory and leaves silently
        ' through Label3.
        On Error GoTo Label3
        Dim FileIn As String
        Dim title As String
        Dim i As Long
        Dim t As Integer
        Dim rd As System.IO.StreamReader = Nothing
        ' GetSetting returns the empty default when nothing is stored, and an empty string equals
        ' Nothing in a VB string comparison, so a first run starts in the WAVE_DATA folder.
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = Nothing Then
            Wave_path = DYN_PATH & "\" & "WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")
            t = Len(Wave_path)
            ' Scans back from the end for the last backslash; i ends as the count of characters
            ' after it. For "C:\W\a.txt" (t=10) the loop stops at i=5 and Left keeps "C:\W\"; with
            ' no backslash i reaches t and the folder becomes empty.
            For i = 0 To t - 1
                If "\" = Mid$(Wave_path, t - i, 1) Then Exit For
            Next i
            Wave_path = Microsoft.VisualBasic.Strings.Left(Wave_path, t - i)
        End If
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        OpenFileDialog3.Filter = "すべてのファイル (*.*)|*.*"
        If OpenFileDialog3.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Wave_path = OpenFileDialog3.FileName
        End If
        On Error GoTo 0
        FileIn = OpenFileDialog3.FileName
        FreeFile()
        ' From here a read or parse error reaches Label1, which reports the file as unreadable and
        ' zeroes the counts.
        On Error GoTo Label1
        t = Len(FileIn)
        For i = 0 To t - 1
            If "\" = Mid$(FileIn, t - i, 1) Then Exit For
        Next i
        ' Right with the same i yields the file name alone, "a.txt" in the example above.
        title = Microsoft.VisualBasic.Strings.Right(FileIn, i)
        dwav.title = title
        lbl_title.Text = ""
        rd = My.Computer.FileSystem.OpenTextFileReader(FileIn, System.Text.Encoding.GetEncoding("shift_jis"))
        With rd
            ' wf tracks the largest absolute sample so far; k counts non-empty tokens over all
            ' lines and selects count (0), time step (1) or sample k-2.
            Dim wf As Double = 0.0    '最大加速度検出用
            dim k as integer=0
            While (Not .EndOfStream)
                ' Tabs and spaces become commas, and a run of separators leaves empty tokens that
                ' the next test skips, so "100  0.01" yields 100, an empty token, 0.01.
                Dim line As String() = .ReadLine().Trim().Replace(vbTab, ",").Replace(" ", ",").Split(",")
                For i = 0 To line.Count - 1
                    If line(i).Equals("") = False Then
                        If k=0 Then
                            ' Val takes the leading number of the token and gives 0 for text.
                            ' ReDim without Preserve zero-fills dat with count+1 slots, so samples
                            ' missing at the end of the file stay 0.
                            dcnt.wsns = Val(line(i))
                            If dcnt.wsns > 32768 Then GoTo Label2
                            ReDim dwav_NS.dat(dcnt.wsns)
                        ElseIf k=1 Then
                            dwav_NS.tim = Val(line(i))
                        Else
                            ' The peak time is the end of the sample's interval: with a step of
                            ' 0.01 s a peak at index 99 gives 1.00 s. The strict < keeps the first
                            ' of equal peaks.
                            dwav_NS.dat(k-2) = Val(line(i))
                            If wf < Math.Abs(dwav_NS.dat(k-2)) Then
                                wf = (Math.Abs(dwav_NS.dat(k-2)))
                                dwav_NS.max_tim = dwav_NS.tim * (k-2+1)
                                dwav_NS.max_wav = dwav_NS.dat(k-2)
                            End If
                        End If
                        k = k + 1
                        ' Reading stops after count+2 values; anything after them in the file is
                        ' ignored.
                        If k = dcnt.wsns + 2 Then
                            Exit While
                        End If
                    End If
                Next i
            End While
            .Close()
        End With
        ' The path is remembered only once parsing has finished without error.
        SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' Removing the previous filter output and report makes Print_Click report that nothing is
        ' computed until Btn_0601 runs for this wave.
        If Dir("SMAC_OUT2", FileAttribute.Normal) <> "" Then Kill("SMAC_OUT2")
        If Dir("WAVE_EDIT.PDR", FileAttribute.Normal) <> "" Then Kill("WAVE_EDIT.PDR")
        lbl_title.Text = title

        Dim g As Drawing.Graphics
        g = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(g)
        g.Dispose()
        g = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(g)
        g.Dispose()
        ' A one-element dwav_AS.dat is the marker both corrected-wave painters test for, so these
        ' two calls clear their panels instead of drawing the old result.
        ReDim dwav_AS.dat(0)
        g = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(g)
        g.Dispose()
        g = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(g)
        g.Dispose()
        ' The step and count check runs after the panels are drawn and the path saved; a time step
        ' under 0.001 s or no samples sends control to Label1, which zeroes the counts.
        If (dwav_NS.tim >= 0.001 And dcnt.wsns >= 1) = False Then GoTo Label1
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

Label1:
        'ファイルを閉じる
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)      'ディレクトリを戻す
        ' FileClose closes files opened through VB file numbers; the StreamReader is separate and
        ' is closed on the next line if it was opened.
        FileClose()      'すべてのファイルを閉じる
        If rd IsNot Nothing Then rd.Close()
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        ' With the count zeroed, every painter exits after clearing its panel on its next call.
        dcnt.ws = 0
        dcnt.wsns = 0
        dwav.max_tim = 0.0
        dwav.max = 0.0
        dwav.max_wav = 0.0
        dwav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
' Reached when the declared count exceeds 32768; it resets the same state as Label1 with a size
' message.
Label2:
        'ファイルを閉じる
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)      'ディレクトリを戻す
        FileClose()      'すべてのファイルを閉じる
        If rd IsNot Nothing Then rd.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.ws = 0
        dcnt.wsns = 0
        dwav.max_tim = 0.0
        dwav.max = 0.0
        dwav.max_wav = 0.0
        dwav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
' Reached only from errors before a file is chosen; nothing has been read, so only the directory
' is restored.
Label3:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Creates each bitmap at its picture box's size and attaches it, which every painter and
    ''' Graphics.FromImage call depends on; it also deletes any WAVE_EDIT.PDR left in the current
    ''' directory, so Print_Click finds no report to print.
    ''' </summary>
    Private Sub Dialog7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bmap_加速度時刻歴 = New System.Drawing.Bitmap(Me.Pic_加速度時刻歴.Size.Width, Me.Pic_加速度時刻歴.Size.Height)
        Pic_加速度時刻歴.Image = bmap_加速度時刻歴
        bmap_加速度時刻歴軸値 = New System.Drawing.Bitmap(Me.Pic_加速度時刻歴軸値.Size.Width, Me.Pic_加速度時刻歴軸値.Size.Height)
        Pic_加速度時刻歴軸値.Image = bmap_加速度時刻歴軸値
        bmap_補正後時刻歴 = New System.Drawing.Bitmap(Me.Pic_補正後時刻歴.Size.Width, Me.Pic_補正後時刻歴.Size.Height)
        Pic_補正後時刻歴.Image = bmap_補正後時刻歴
        bmap_補正後時刻歴軸値 = New System.Drawing.Bitmap(Me.Pic_補正後時刻歴軸値.Size.Width, Me.Pic_補正後時刻歴軸値.Size.Height)
        Pic_補正後時刻歴軸値.Image = bmap_補正後時刻歴軸値

        If Dir("WAVE_EDIT.PDR", FileAttribute.Normal) <> "" Then Kill("WAVE_EDIT.PDR")
    End Sub
    '■加速度時刻歴の描画
    Private Sub myPainting_加速度時刻歴(ByVal g As Drawing.Graphics)
        ' Draws the raw wave as a polyline on a white bitmap at the scale the axis painter uses;
        ' fewer than two samples leave only the cleared background.
        Dim pen As Drawing.Pen = New Drawing.Pen(System.Drawing.Color.Black)
        Dim font As Drawing.Font = New Drawing.Font("ＭＳ ゴシック", 9.0F)
        g.Clear(System.Drawing.Color.White)
        Pic_加速度時刻歴.Refresh()
        If dcnt.wsns <= 1 Then Exit Sub
        Dim w As Integer
        Dim mx As Integer
        mx = 0
        Dim my As Double
        my = 0.0
        ' mx is an Integer, so each absolute sample is rounded as it is stored.
        For w = 0 To dcnt.wsns - 1
            If mx < Math.Abs(dwav_NS.dat(w)) Then
                mx = Math.Abs(dwav_NS.dat(w))
            End If
        Next w
        Dim ks As Double
        ks = 1.0

        ' With max_sw set to 1 the trace is scaled so its peak becomes dwav_NS.max: ks = max / mx,
        ' and mx takes the new peak for the range below.
        If (dwav_NS.max_sw = 1) Then
            ks = dwav_NS.max / mx
            mx = dwav_NS.max
        End If

        ' my is the smallest multiple of 100 above the peak, or of 1000 once the peak reaches
        ' 2000: a peak of 350 gives 400, one of 2345 gives 3000.
        For w = 0 To 10000 Step 100
            If w * 1.0 > mx Then
                my = w * 1.0
                Exit For
            End If
        Next w
        If mx >= 2000 Then
            For w = 0 To 10000 Step 1000
                If w * 1.0 > mx Then
                    my = w * 1.0
                    Exit For
                End If
            Next w
        End If
        Dim mx1 As Long
        mx1 = 0
        ' mx1 is the truncated duration (count × step) rounded up to a multiple of 10 seconds, up
        ' to 3600: 2000 samples at 0.01 s give 20. A zero duration or one past 3600 leaves mx1 at
        ' 0 and nothing is drawn.
        For w = 0 To 3600 Step 10
            If Int(dcnt.wsns * dwav_NS.tim) <= w Then
                mx1 = w
                Exit For
            End If
        Next w
        If mx1 = 0 Then Exit Sub
        ' mx1 seconds span 542 pixels and my gal span 91 pixels above and below the zero line at
        ' y=96; with mx1=20 and my=400 a 200 gal sample at 1 s lands near (32, 50).
        Dim max_x As Double = 542 / mx1
        Dim max_y As Double = 91 / my
        Dim x0 As Double = 5
        Dim y0 As Double = 96
        Dim x1, y1 As Integer
        Dim x2, y2 As Integer
        pen.Color = Drawing.Color.Black
        For w = 0 To dcnt.wsns - 2
            x1 = x0 + max_x * (w * dwav_NS.tim)
            x2 = x0 + max_x * ((w + 1) * dwav_NS.tim)
            y1 = y0 - max_y * dwav_NS.dat(w) * ks
            y2 = y0 - max_y * dwav_NS.dat(w + 1) * ks
            g.DrawLine(pen, x1, y1, x2, y2)
        Next w
        ' The summary text sits at x=400 inside the trace bitmap, so it moves with the trace when
        ' the trace is drawn onto the axis bitmap.
        g.DrawString("最大加速度 " & Format(dwav_NS.max_wav, "####0.000") & "gal", font, Drawing.Brushes.Black, 400, 10)
        g.DrawString("      時間 " & Format(dwav_NS.max_tim) & "sec", font, Drawing.Brushes.Black, 400, 24)
        g.DrawString("  データ数 " & Format(dcnt.wsns) & "個", font, Drawing.Brushes.Black, 400, 38)
        g.DrawString("      間隔 " & Format(dwav_NS.tim) & "sec", font, Drawing.Brushes.Black, 400, 52)
        Pic_加速度時刻歴.Refresh()
    End Sub
    '■加速度時刻歴軸値の描画
    Private Sub myPainting_加速度時刻歴軸値(ByVal g As Drawing.Graphics)
        ' Draws the frame, both axes and their tick labels on a gray bitmap, repeating the trace
        ' painter's range calculation so ticks line up with a trace drawn onto it at (56, 27):
        ' time 0 sits at x=5+56=61 and zero gal at y=96+27=123.
        Dim x1, y1 As Integer
        Dim x2, y2 As Integer
        Dim pen As Drawing.Pen = New Drawing.Pen(System.Drawing.Color.Black)
        g.Clear(System.Drawing.Color.Gainsboro)
        g.DrawLine(pen, 0, 0, 631, 0)
        g.DrawLine(pen, 631, 0, 631, 262)
        g.DrawLine(pen, 631, 262, 0, 262)
        g.DrawLine(pen, 0, 262, 0, 0)
        Pic_加速度時刻歴軸値.Refresh()
        ' Below two samples only the frame is drawn.
        If dcnt.wsns <= 1 Then Exit Sub
        Dim w As Integer
        Dim mx As Integer
        mx = 0
        Dim my As Double
        my = 0.0
        For w = 0 To dcnt.wsns - 1
            If mx < Math.Abs(dwav_NS.dat(w)) Then
                mx = Math.Abs(dwav_NS.dat(w))
            End If
        Next w
        Dim ks As Double
        If dwav_NS.max_sw = 1 Then
            ks = dwav_NS.max / mx
            mx = dwav_NS.max
        End If
        For w = 0 To 10000 Step 100
            If w * 1.0 > mx Then
                my = w * 1.0
                Exit For
            End If
        Next w
        If mx >= 2000 Then
            For w = 0 To 10000 Step 1000
                If w * 1.0 > mx Then
                    my = w * 1.0
                    Exit For
                End If
            Next w
        End If
        Dim mx1 As Long
        mx1 = 0
        For w = 0 To 3600 Step 10
            If Int(dcnt.wsns * dwav_NS.tim) <= w Then
                mx1 = w
                Exit For
            End If
        Next w
        Dim max_x As Double = 542 / mx1
        Dim max_y As Double = 91 / my
        Dim dx As Double = 53
        Dim dy As Double = 221
        If mx1 = 0 Then Exit Sub
        Dim font As Drawing.Font = New Drawing.Font("ＭＳ ゴシック", 9.0F)
        Dim stepw As Integer
        ' Time ticks come every 10 s up to 100 s, every 20 s up to 200 s and every 30 s beyond;
        ' mx1=250 gives labels 0, 30, … 240.
        stepw = 10
        If mx1 > 100 Then stepw = 20
        If mx1 > 200 Then stepw = 30
        For w = 0 To mx1 Step stepw
            x1 = 61 + max_x * w
            x2 = 61 + max_x * w
            y1 = dy
            y2 = dy + 7
            g.DrawLine(pen, x1, y1, x2, y2)
            ' Padding to five characters right-aligns the labels: 0 gets four leading spaces.
            g.DrawString(Space(5 - Len(Format(w, "###0"))) & w.ToString(), font, Drawing.Brushes.Black, x1 - 26, y2 + 2)
        Next
        g.DrawString("(秒)", font, Drawing.Brushes.Black, 600, y2 + 14)

        ' Amplitude tick spacing follows my: 25 up to 50, 50 up to 100, 1000 from 2000, otherwise
        ' 100; my=400 gives ticks at 0, ±100 … ±400.
        Dim step1 As Integer
        If Int(my) <= 50 Then
            step1 = 25
        ElseIf Int(my) <= 100 Then
            step1 = 50
        ElseIf Int(my) <= 200 Then
            step1 = 100
        ElseIf Int(my) <= 400 Then
            step1 = 100
        ElseIf Int(my) >= 2000 Then
            step1 = 1000
        Else
            step1 = 100
        End If
        For w = 0 To Int(my) Step step1
            x1 = dx
            x2 = dx - 7
            y1 = 123 - max_y * w
            y2 = y1
            g.DrawLine(pen, x1, y1, x2, y2)
            Dim s As String
            s = Space(5 - Len(Format(w, "####0"))) & w.ToString()
            g.DrawString(s, font, Drawing.Brushes.Black, x2 - 34, y2 - 5)
        Next
        ' The negative side walks down from 0, so the zero tick is drawn a second time over
        ' itself.
        For w = 0 To Int(-my) Step -step1
            x1 = dx
            x2 = dx - 7
            y1 = 123 - max_y * w
            y2 = y1
            g.DrawLine(pen, x1, y1, x2, y2)
            Dim s As String
            s = Space(5 - Len(Format(w, "####0"))) & w.ToString()
            g.DrawString(s, font, Drawing.Brushes.Black, x2 - 34, y2 - 5)
        Next
        ' x1 still holds dx from the tick loops, placing the unit label at x=18.
        g.DrawString("(gal)", font, Drawing.Brushes.Black, x1 - 35, 13)
        ' The vertical axis spans 123±91 and the time axis runs from 61 to 61+542, matching the
        ' scales above.
        g.DrawLine(pen, 53, 32, 53, 213)
        g.DrawLine(pen, 61, 221, 603, 221)
        Pic_加速度時刻歴軸値.Refresh()
    End Sub
    ''' <summary>
    ''' Exports dwav_NS, runs CalKh.exe on it with the form disabled, reads the filtered samples
    ''' into dwav_AS, redraws both plots and saves them as BMP files, and writes the WAVE_EDIT.PDR
    ''' report definition.
    ''' </summary>
    Private Sub Btn_0601_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0601.Click
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        If (SP_MODE = -1) Then
            MsgBox("評価版モードでは本機能は動作しません。" & vbCrLf &
                   "モードを変更するには、『ヘルプ』－『バージョン情報』－『ユーザー登録』で設定を行ってください。", MsgBoxStyle.Information,
                   "評価版")
            Exit Sub
        End If

        ' An existing SMAC_OUT is copied to ORG_SMAC_OUT so that it can be copied back after the
        ' external program has run, whether the run fails or succeeds.
        If Dir("SMAC_OUT", FileAttribute.Normal) <> "" Then FileCopy("SMAC_OUT", "ORG_SMAC_OUT")
        Dim jsn_file As String
        jsn_file = "jsn_dat.jsn"

        Dim s As String

        s = "SMAC相当フィルタの処理エラー。"

        ' From here any error shows the message in s and re-enables the form through Label.
        On Error GoTo Label
        ' jsn_dat.jsn carries the time step and a fixed "99,1" line, written as UTF-8 without a
        ' byte-order mark.
        With My.Computer.FileSystem.OpenTextFileWriter(jsn_file, False, New System.Text.UTF8Encoding(False))
            .WriteLine(dwav_NS.tim)
            .WriteLine("99,1")
            .Close()
        End With

        ' wave_in uses the layout Button1_Click reads: "count,step", then one sample per line with
        ' eight decimals.
        With My.Computer.FileSystem.OpenTextFileWriter("wave_in", False, System.Text.Encoding.GetEncoding("shift_jis"))
            .WriteLine(dcnt.wsns.ToString + "," + dwav_NS.tim.ToString)
            Dim i As Long
            For i = 0 To dcnt.wsns - 1
                .WriteLine(Format(dwav_NS.dat(i), "#######0.00000000"))
            Next i
            .Close()
        End With
        ' A time step under 0.0001 s or no samples skips the run; the input files have already
        ' been written by then.
        If (dwav_NS.tim >= 0.0001 And dcnt.wsns >= 1) = False Then GoTo Label
        ' The form stays disabled while the loop polls HasExited with 10 ms waits; the exit code
        ' is read before the process object is released.
        Me.Enabled = False
        Dim psi As System.Diagnostics.Process = System.Diagnostics.Process.Start("CalKh.exe")
        Dim flag As Boolean = True
        Do
            If psi.HasExited = True Then
                Dim ret As Integer = psi.ExitCode
                psi.Close()
                psi.Dispose()
                ' A nonzero exit code stops here, after the SMAC_OUT backup is restored.
                If ret <> 0 Then
                    If Dir("ORG_SMAC_OUT", FileAttribute.Normal) <> "" Then FileCopy("ORG_SMAC_OUT", "SMAC_OUT")
                    Me.Enabled = True
                    Me.Activate()
                    MsgBox("SMAC相当フィルタの処理にて異常終了しました。", vbExclamation, "エラー")
                    flag = False
                    Exit Do
                End If
                ' A zero exit code leaves the loop with flag still True.
                Exit Do
            End If
            psi.WaitForExit(10)
        Loop
        Me.Enabled = True
        Me.Activate()
        If flag = False Then Exit Sub
        ' count+1 slots make the array longer than one, which the corrected-wave painters require
        ' before drawing.
        ReDim dwav_AS.dat(dcnt.wsns)
        Dim max_wav As Double = 0.0
        dwav_AS.tim = dwav_NS.tim
        dwav_AS.max_sw = 0
        dwav_AS.title = ""
        ' The result is kept as SMAC_OUT2, SMAC_OUT is deleted, and then ORG_SMAC_OUT, if present,
        ' is copied back over SMAC_OUT.
        FileCopy("SMAC_OUT", "SMAC_OUT2")
        Threading.Thread.Sleep(100)
        'ファイルを閉じる
        If Dir("SMAC_OUT", FileAttribute.Normal) <> "" Then Kill("SMAC_OUT")
        Threading.Thread.Sleep(100)
        If Dir("ORG_SMAC_OUT", FileAttribute.Normal) <> "" Then FileCopy("ORG_SMAC_OUT", "SMAC_OUT")
        Threading.Thread.Sleep(100)
        Dim str As String()
        Dim rd As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader("SMAC_OUT2", System.Text.Encoding.GetEncoding("shift_jis"))
        With rd
            Dim i As Long
            For i = 0 To dcnt.wsns - 1
                ' Each of the first count lines must hold at least two comma-separated fields, and
                ' the second is converted to Double; a short file or line raises an error that
                ' ends at Label.
                str = .ReadLine().Split(",")
                dwav_AS.dat(i) = str(1)
            Next i
            .Close()
        End With

        ' Peak and peak time follow the same rule as in Button1_Click: the first largest
        ' magnitude, at step × (index + 1).
        For i As Long = 0 To dcnt.wsns - 1
            If max_wav < Math.Abs(dwav_AS.dat(i)) Then
                max_wav = Math.Abs(dwav_AS.dat(i))
                dwav_AS.max_tim = dwav_AS.tim * (i + 1)
                dwav_AS.max_wav = dwav_AS.dat(i)
            End If
        Next i

        Dim g As Drawing.Graphics
        g = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(g)
        g.Dispose()
        g = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(g)
        g.Dispose()
        ' Drawing the trace onto the axis bitmap at (56, 27) aligns the zero line and time origin
        ' with the axes; the composite stays in the axis bitmap and is saved to the current
        ' directory.
        g = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        g.DrawImage(Pic_加速度時刻歴.Image, New Point(56, 27))
        Pic_加速度時刻歴軸値.Refresh()
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        g.Dispose()
        g = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        g.DrawImage(Pic_補正後時刻歴.Image, New Point(56, 27))
        Pic_補正後時刻歴軸値.Refresh()
        Pic_補正後時刻歴軸値.Image.Save("補正後の波形.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        g.Dispose()

        ' The report definition begins with a title and a line built from the dinf date and time
        ' fields, each passed through moji with 4, followed by tab-separated records that name
        ' .PFM and .PZK files; Print_Click needs this file to exist.
        With My.Computer.FileSystem.OpenTextFileWriter("WAVE_EDIT.PDR", False, System.Text.Encoding.GetEncoding("shift_jis"))
            .WriteLine("地震波形の編集")
            Dim LINE As String
            LINE = moji(4, Format(dinf.dt(0), ""))
            LINE = LINE & moji(4, Format(dinf.dt(1), ""))
            LINE = LINE & moji(4, Format(dinf.dt(2), ""))
            LINE = LINE & moji(4, Format(dinf.tm(0), ""))
            LINE = LINE & moji(4, Format(dinf.tm(1), ""))
            LINE = LINE & moji(4, Format(dinf.tm(2), ""))
            LINE = LINE & Space(8) & dinf.df
            .WriteLine("" & LINE)
            .WriteLine("$N0" & Chr(9) & "地震波形の編集")
            .WriteLine("$0" & Chr(9) & " V2_GYO01.PFM")
            .WriteLine("0" & Chr(9) & Chr(9) & "地震波形の編集")
            .WriteLine("$0" & Chr(9) & "V2_GYO01.PFM")
            .WriteLine("$0" & Chr(9) & "V2_GYO01.PFM")
            .WriteLine("0" & Chr(9) & "【地震波をSMAC-B2相当波に変換します】")
            .WriteLine("$0" & Chr(9) & "V2_GYO01.PFM")
            .WriteLine("$0" & Chr(9) & "V2_GYO01.PFM")
            .WriteLine("0" & Chr(9) & "SMAC-B2相当フィルター")
            .WriteLine("$0" & Chr(9) & Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + "WAVE_B2W.PZK")
            .WriteLine("$0" & Chr(9) & "V2_GYO01.PFM")
            .WriteLine("0" & Chr(9) & "補正前の地震波形")
            .WriteLine("$0" & Chr(9) & Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + "WAVE_PRN0.PZK")
            .WriteLine("$0" & Chr(9) & "V2_GYO01.PFM")
            .WriteLine("0" & Chr(9) & "補正後の地震波形")
            .WriteLine("$0" & Chr(9) & Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + Chr(9) + "WAVE_PRN3.PZK")
            .Close()
        End With
        Exit Sub
Label:
        ' Closes the SMAC_OUT2 reader if it was opened and re-enables the form before showing the
        ' message.
        If rd IsNot Nothing Then rd.Close()
        Me.Enabled = True
        MsgBox(s, MsgBoxStyle.Exclamation, "エラー")
    End Sub
    '■補正後時刻歴軸値の描画
    Private Sub myPainting_補正後時刻歴軸値(ByVal g As Drawing.Graphics)
        ' Draws the same frame and axes as the raw-wave axis painter, but the vertical range comes
        ' from the raw wave dwav_NS and the time span from dwav_AS's step, so both axis panels
        ' share one amplitude scale.
        Dim x1, y1 As Integer
        Dim x2, y2 As Integer
        Dim pen As Drawing.Pen = New Drawing.Pen(System.Drawing.Color.Black)
        g.Clear(System.Drawing.Color.Gainsboro)
        g.DrawLine(pen, 0, 0, 631, 0)
        g.DrawLine(pen, 631, 0, 631, 262)
        g.DrawLine(pen, 631, 262, 0, 262)
        g.DrawLine(pen, 0, 262, 0, 0)
        Pic_補正後時刻歴軸値.Refresh()
        If dcnt.wsns <= 1 Then Exit Sub
        ' A one-element dwav_AS.dat means no filtered result, as set by Button1_Click; only the
        ' frame is drawn then.
        If (dwav_AS.dat.Length = 1) Then Exit Sub
        Dim w As Integer
        Dim mx As Integer
        mx = 0
        Dim my As Double
        my = 0.0
        For w = 0 To dcnt.wsns - 1
            If mx < Math.Abs(dwav_NS.dat(w)) Then
                mx = Math.Abs(dwav_NS.dat(w))
            End If
        Next w
        For w = 0 To 10000 Step 100
            If w * 1.0 > mx Then
                my = w * 1.0
                Exit For
            End If
        Next w
        If mx >= 2000 Then
            For w = 0 To 10000 Step 1000
                If w * 1.0 > mx Then
                    my = w * 1.0
                    Exit For
                End If
            Next w
        End If
        Dim mx1 As Long
        mx1 = 0
        For w = 0 To 3600 Step 10
            If Int(dcnt.wsns * dwav_AS.tim) <= w Then
                mx1 = w
                Exit For
            End If
        Next w
        Dim max_x As Double = 542 / mx1
        Dim max_y As Double = 91 / my
        Dim dx As Double = 53
        Dim dy As Double = 221
        If mx1 = 0 Then Exit Sub
        Dim font As Drawing.Font = New Drawing.Font("ＭＳ ゴシック", 9.0F)
        Dim stepw As Integer
        stepw = 10
        If mx1 > 100 Then stepw = 20
        If mx1 > 200 Then stepw = 30
        For w = 0 To mx1 Step stepw
            x1 = 61 + max_x * w
            x2 = 61 + max_x * w
            y1 = dy
            y2 = dy + 7
            g.DrawLine(pen, x1, y1, x2, y2)
            g.DrawString(Space(5 - Len(Format(w, "###0"))) & w.ToString(), font, Drawing.Brushes.Black, x1 - 26, y2 + 2)
        Next
        g.DrawString("(秒)", font, Drawing.Brushes.Black, 600, y2 + 14)

        Dim step1 As Integer
        If Int(my) <= 50 Then
            step1 = 25
        ElseIf Int(my) <= 100 Then
            step1 = 50
        ElseIf Int(my) <= 200 Then
            step1 = 100
        ElseIf Int(my) <= 400 Then
            step1 = 100
        ElseIf Int(my) >= 2000 Then
            step1 = 1000
        Else
            step1 = 100
        End If
        For w = 0 To Int(my) Step step1
            x1 = dx
            x2 = dx - 7
            y1 = 123 - max_y * w
            y2 = y1
            g.DrawLine(pen, x1, y1, x2, y2)
            Dim s As String
            s = Space(5 - Len(Format(w, "####0"))) & w.ToString()
            g.DrawString(s, font, Drawing.Brushes.Black, x2 - 34, y2 - 5)
        Next
        For w = 0 To Int(-my) Step -step1
            x1 = dx
            x2 = dx - 7
            y1 = 123 - max_y * w
            y2 = y1
            g.DrawLine(pen, x1, y1, x2, y2)
            Dim s As String
            s = Space(5 - Len(Format(w, "####0"))) & w.ToString()
            g.DrawString(s, font, Drawing.Brushes.Black, x2 - 34, y2 - 5)
        Next
        g.DrawString("(gal)", font, Drawing.Brushes.Black, x1 - 35, 13)
        g.DrawLine(pen, 53, 32, 53, 213)
        g.DrawLine(pen, 61, 221, 603, 221)
        Pic_補正後時刻歴軸値.Refresh()
    End Sub
    '■補正後時刻歴の描画
    Private Sub myPainting_補正後時刻歴(ByVal g As Drawing.Graphics)
        ' Plots dwav_AS on the white trace bitmap, sized by the raw wave's peak rather than the
        ' filtered one so it compares directly with the raw plot; ks stays 1 and max_sw plays no
        ' part here.
        Dim pen As Drawing.Pen = New Drawing.Pen(System.Drawing.Color.Black)
        Dim font As Drawing.Font = New Drawing.Font("ＭＳ ゴシック", 9.0F)
        g.Clear(System.Drawing.Color.White)
        Pic_補正後時刻歴.Refresh()
        If dcnt.wsns <= 1 Then Exit Sub
        If (dwav_AS.dat.Length = 1) Then Exit Sub
        Dim w As Integer
        Dim mx As Integer
        mx = 0
        Dim my As Double
        my = 0.0
        For w = 0 To dcnt.wsns - 1
            If mx < Math.Abs(dwav_NS.dat(w)) Then
                mx = Math.Abs(dwav_NS.dat(w))
            End If
        Next w
        Dim ks As Double
        ks = 1.0
        For w = 0 To 10000 Step 100
            If w * 1.0 > mx Then
                my = w * 1.0
                Exit For
            End If
        Next w
        If mx >= 2000 Then
            For w = 0 To 10000 Step 1000
                If w * 1.0 > mx Then
                    my = w * 1.0
                    Exit For
                End If
            Next w
        End If
        Dim mx1 As Long
        mx1 = 0
        For w = 0 To 3600 Step 10
            If Int(dcnt.wsns * dwav_AS.tim) <= w Then
                mx1 = w
                Exit For
            End If
        Next w
        If mx1 = 0 Then Exit Sub
        ' The caption is set only when a trace is actually drawn.
        Lbl_title2.Text = "SMAC-B2相当波"
        Dim max_x As Double = 542 / mx1
        Dim max_y As Double = 91 / my
        Dim x0 As Double = 5
        Dim y0 As Double = 96
        Dim x1, y1 As Integer
        Dim x2, y2 As Integer
        pen.Color = Drawing.Color.Black
        For w = 0 To dcnt.wsns - 2
            x1 = x0 + max_x * (w * dwav_AS.tim)
            x2 = x0 + max_x * ((w + 1) * dwav_AS.tim)
            y1 = y0 - max_y * dwav_AS.dat(w) * ks
            y2 = y0 - max_y * dwav_AS.dat(w + 1) * ks
            g.DrawLine(pen, x1, y1, x2, y2)
        Next w
        ' Only peak and peak time are printed, because count and step are the raw wave's.
        g.DrawString("最大加速度 " & Format(dwav_AS.max_wav, "####0.000") & "gal", font, Drawing.Brushes.Black, 400, 10)
        g.DrawString("      時間 " & Format(dwav_AS.max_tim) & "sec", font, Drawing.Brushes.Black, 400, 24)
        Pic_補正後時刻歴.Refresh()
    End Sub
    ''' <summary>
    ''' Prints the report by copying WAVE_EDIT.PDR to WAVE_EDIT.PDT and opening it in an external
    ''' viewer, waiting with the form disabled.
    ''' </summary>
    Private Sub Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print.Click
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' No PDR file means Btn_0601 has not completed for the current wave.
        If Dir("WAVE_EDIT.PDR", FileAttribute.Normal) = "" Then
            MsgBox("未計算の為、印刷する帳票はありません。", MsgBoxStyle.Information, "帳票印刷")
            Exit Sub
        End If
        FileCopy("WAVE_EDIT.PDR", "WAVE_EDIT.PDT")
        Me.Enabled = False
        Dim psi1 As System.Diagnostics.Process
        ' A launch failure is caught here, since no On Error handler is active in this method.
        Try
            psi1 = System.Diagnostics.Process.Start("VIEWAEC2007.EXE", "/PDTOPEN=" _
                                                                     & "WAVE_EDIT.PDT")
        Catch
            Me.Enabled = True
            Me.Activate()
            MsgBox("帳票印刷にて異常終了しました。", vbExclamation, "エラー")
            Exit Sub
        End Try
        Dim flag As Boolean = True
        ' Polls until the viewer exits; a nonzero exit code shows an error and leaves the PDR
        ' untouched.
        Do
            If psi1.HasExited = True Then
                Dim ret As Integer = psi1.ExitCode
                psi1.Close()
                psi1.Dispose()
                If ret <> 0 Then
                    Me.Enabled = True
                    Me.Activate()
                    MsgBox("帳票印刷にて異常終了しました。", vbExclamation, "エラー")
                    flag = False
                    Exit Do
                End If
                Exit Do
            End If
            psi1.WaitForExit(10)
        Loop
        Me.Enabled = True
        Me.Activate()
        If flag = False Then Exit Sub
        ' Only after a zero exit code is the PDT, as the viewer left it, copied back over the PDR.
        FileCopy("WAVE_EDIT.PDT", "WAVE_EDIT.PDR")
    End Sub

    ''' <summary>
    ''' Writes dwav_AS to a user-chosen file in the format Button1_Click reads, so a filtered wave
    ''' can be loaded again as input.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Any error jumps to catch_label, which closes and removes a partly written file, restores
        ' the directory and shows a message.
        On Error GoTo catch_label
        Form1.SaveFileDialog2.InitialDirectory = ""
        Form1.SaveFileDialog2.FileName = "無題.txt"
        Form1.SaveFileDialog2.Filter = "波形ﾌｧｲﾙ(*.txt)|*.txt"

        If Form1.SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim FileOUT As String = Form1.SaveFileDialog2.FileName
        Dim i As Long
        ' wr is assigned only if the file opens, so an open failure reaches catch_label with wr
        ' Nothing and no file is deleted.
        Dim wr As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(FileOUT, False, System.Text.Encoding.GetEncoding("shift_jis"))
        With wr
            ' Format with an empty pattern gives the plain general form of count and step.
            .WriteLine(Format(dcnt.wsns, "") + "," + Format(dwav_AS.tim, ""))
            ' Without a filtered result dwav_AS.dat has one slot, so with two or more samples this
            ' loop raises an error and catch_label deletes the partly written file.
            For i = 0 To dcnt.wsns - 1
                .WriteLine(Format(dwav_AS.dat(i), "#######0.00000000"))
            Next i
            .Close()
        End With
        MsgBox(FileOUT & "を作成しました", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "確認")
        Exit Sub
catch_label:
        If wr IsNot Nothing Then
            wr.Close()
            Kill(FileOUT)
        End If
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        MsgBox("波形ﾌｧｲﾙの作成に失敗しました。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
    End Sub
End Class
