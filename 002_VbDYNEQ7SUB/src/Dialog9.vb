' Loads an acceleration time history from a text file, plots it, passes it to an external PSI
' program, then plots the velocity history and PSI value that program returns and writes a
' printable report. Button1 fills the shared dcnt and dwav_NS data and repaints the acceleration
' panels. Btn_0601 writes psi_acc.txt, runs psi.exe, reads psi_vel.txt and psi.out into dwav_AS
' and repaints the velocity panels; Button2 exports dwav_AS, and Print_Click prints WAVE_EDIT.PDR.
' Each chart is a pair of bitmaps: a plot drawn in its own coordinates and an axis panel whose
' inner origin sits at offset (56,27), so the plot can be stamped onto the axes for the saved
' images. The report exists only after a PSI run on the current wave, because loading the form or
' reading a new file deletes it.
Imports System.IO
Imports Vb_DYNEQ7_SUB.Module1
Public Class Dialog9
    ''' <summary>
    ''' Starting folder for the open dialog: the folder part of the last file read (registry value
    ''' RecentFile6), or WAVE_DATA under DYN_PATH when none is stored.
    ''' </summary>
    Dim Wave_path As String
    ''' <summary>
    ''' Backing images for the four picture boxes. They are created once at load and then reached
    ''' through each box's Image property, so the painters draw onto them with Graphics.FromImage
    ''' instead of in Paint events.
    ''' </summary>
    Dim bmap_加速度時刻歴 As Bitmap
    Dim bmap_加速度時刻歴軸値 As Bitmap
    Dim bmap_補正後時刻歴 As Bitmap
    Dim bmap_補正後時刻歴軸値 As Bitmap

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim FName As String
        ' Each bitmap takes its picture box's size at load; resizing a box later does not resize
        ' its bitmap.
        bmap_加速度時刻歴 = New Bitmap(Pic_加速度時刻歴.Size.Width, Pic_加速度時刻歴.Size.Height)
        Pic_加速度時刻歴.Image = bmap_加速度時刻歴
        bmap_加速度時刻歴軸値 = New Bitmap(Pic_加速度時刻歴軸値.Size.Width, Pic_加速度時刻歴軸値.Size.Height)
        Pic_加速度時刻歴軸値.Image = bmap_加速度時刻歴軸値
        bmap_補正後時刻歴 = New Bitmap(Pic_補正後時刻歴.Size.Width, Pic_補正後時刻歴.Size.Height)
        Pic_補正後時刻歴.Image = bmap_補正後時刻歴
        bmap_補正後時刻歴軸値 = New Bitmap(Pic_補正後時刻歴軸値.Size.Width, Pic_補正後時刻歴軸値.Size.Height)
        Pic_補正後時刻歴軸値.Image = bmap_補正後時刻歴軸値
        ' Removes any report left in the current directory by an earlier session, so Print has
        ' nothing to show until a new PSI run writes one.
        FName = Dir("WAVE_EDIT.PDR", FileAttribute.Normal)
        If Not FName = "" Then
            Kill("WAVE_EDIT.PDR")
        End If
    End Sub

    ''' <summary>
    ''' Reads the wave the user picks into dcnt.wsns, dwav_NS.tim and dwav_NS.dat, then repaints all
    ''' four panels with the velocity panels blanked.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' While the dialog is being prepared and shown, an error only restores the working
        ' directory through L3.
        On Error GoTo L3
        Dim FName As String
        Dim sFName As String
        Dim Fpos As Long
        Dim F_cnt As Integer
        Dim FNo As Integer
        Dim myData As String
        Dim STArray() As String
        Dim ST_Val As Double
        Dim cnt As Integer
        Dim g As Graphics
        Dim i As Long

        ' Trims the remembered file path back to its folder. The loop counts characters from the
        ' end until it meets the last backslash, so for C:\W\a.txt (length 10) i stops at 5 and
        ' Left keeps C:\W\. A path with no backslash ends with i equal to the length, which leaves
        ' an empty string.
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = vbNullString Then
            Wave_path = DYN_PATH & "\WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6")
            F_cnt = Len(Wave_path)
            For i = 0 To F_cnt - 1
                If "\" = Mid(Wave_path, F_cnt - i, 1) Then Exit For
            Next
            Wave_path = Microsoft.VisualBasic.Left(Wave_path, F_cnt - i)
        End If

        Me.OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        Me.OpenFileDialog3.Filter = "すべてのファイル (*.*)|*.*"
        If Me.OpenFileDialog3.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Wave_path = Me.OpenFileDialog3.FileName
        On Error GoTo 0

        sFName = Me.OpenFileDialog3.FileName
        FNo = FreeFile()
        On Error GoTo L1

        Fpos = 0
        F_cnt = Len(sFName)
        ' Same backward scan on the chosen path. Fpos ends as the length of the part after the
        ' last backslash, so C:\W\a.txt gives Fpos 5 and FName a.txt.
        For Fpos = 0 To F_cnt - 1
            If "\" = Mid(sFName, F_cnt - Fpos, 1) Then Exit For
        Next
        FName = Microsoft.VisualBasic.Right(sFName, Fpos)
        dwav.title = FName

        Me.lbl_title.Text = ""
        Dim MyFile As StreamReader =
        My.Computer.FileSystem.OpenTextFileReader(sFName, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim AryData() As String
        Dim Count As Integer

        Dim max_d As Double = 0.0
        Count = 0
        Do While MyFile.EndOfStream = False
            ' Each line is trimmed, its tabs and spaces are turned into commas, and it is split.
            ' Values may therefore be separated by commas, spaces or tabs in any mix and may
            ' spread over any number of lines; the empty pieces this produces are skipped. Tokens
            ' are counted across the whole file: the first is the sample count, the second the
            ' time step in seconds, and every later one a sample.
            AryData = MyFile.ReadLine().Trim(" "c).Replace(vbTab, ",").Replace(" ", ",").Split(","c)
            For Fpos = 0 To AryData.Count - 1
                If Not AryData(Fpos).Equals("") Then
                    If Count = 0 Then
                        ' Val reads only a leading number, so a token that is not numeric becomes
                        ' 0.
                        ST_Val = Val(AryData(Fpos))
                        dcnt.wsns = ST_Val
                        ' A count above 32768 jumps to L2 before any array is allocated.
                        If dcnt.wsns > 32768 Then
                            GoTo L2
                        End If
                        ' ReDim gives indices 0 to wsns, all zero. If the file holds fewer samples
                        ' than declared, reading stops at end of stream and the remaining samples
                        ' stay 0.
                        ReDim dwav_NS.dat(dcnt.wsns)
                    ElseIf Count = 1 Then
                        ST_Val = Val(AryData(Fpos))
                        dwav_NS.tim = ST_Val
                    Else
                        ST_Val = Val(AryData(Fpos))
                        dwav_NS.dat(Count - 2) = ST_Val
                        ' Tracks the peak absolute acceleration; max_wav keeps its sign. max_tim
                        ' is (index+1) × tim, so with tim 0.01 a peak at index 4 gives 0.05 s.
                        ' Because the test is strict, a tie keeps the earlier sample.
                        If max_d < Math.Abs(dwav_NS.dat(Count - 2)) Then
                            max_d = Math.Abs(dwav_NS.dat(Count - 2))
                            dwav_NS.max_tim = dwav_NS.tim * (Count - 2 + 1)
                            dwav_NS.max_wav = dwav_NS.dat(Count - 2)
                        End If
                    End If
                    Count = Count + 1
                    ' Stops after count + 2 tokens, so anything after the declared samples is
                    ' ignored.
                    If Count = dcnt.wsns + 2 Then
                        GoTo L0
                    End If
                End If
            Next
        Loop
L0:
        MyFile.Close()

        ' The remembered path is saved as soon as parsing ends, even if the step and count checks
        ' below then reject the data.
        Call SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", Me.OpenFileDialog3.FileName)
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' A new wave makes any earlier report stale, so the report is deleted here as well.
        FName = Dir("WAVE_EDIT.PDR", FileAttribute.Normal)
        If Not FName = "" Then
            Kill("WAVE_EDIT.PDR")
        End If

        lbl_title.Text = dwav.title
        g = Graphics.FromImage(Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(g)
        g.Dispose()
        ' Both velocity painters test for a one-element array (Length = 1) and draw only an empty
        ' panel until Btn_0601 replaces it.
        dwav_AS.dat = New Double(0) {}
        g = Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(g)
        g.Dispose()
        ' Only a time step of at least 0.001 s together with a count of at least 1 leaves
        ' normally. Otherwise execution falls through into L1, which shows the error and zeroes
        ' the counts and the dwav summary.
        If Not (dwav_NS.tim < 0.001 Or dcnt.wsns < 1) Then
            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            Exit Sub
        End If
' Reached by a runtime error after the file is chosen, or by falling through from the check above.
' It resets dcnt and the dwav peak and title fields to zero or empty; dwav_NS.dat is left as read.
L1:
        If Not MyFile Is Nothing Then
            MyFile.Close()
        End If
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.ws = 0
        dcnt.wsns = 0
        dwav.max_tim = 0 : dwav.max = 0 : dwav.max_wav = 0 : dwav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
' Reached only from the count check, at which point the file is still open.
L2:
        MyFile.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.ws = 0
        dcnt.wsns = 0
        dwav.max_tim = 0 : dwav.max = 0 : dwav.max_wav = 0 : dwav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
L3:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    ''' <summary>
    ''' Draws the acceleration trace in plot coordinates (x origin 5, zero line at y 96) plus a
    ''' summary of peak, its time, count and interval at x 400. The matching scales are drawn
    ''' separately by the axis painter.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴(ByVal g As Graphics)
        Dim i As Integer
        Dim wk_max As Double
        Dim m As Integer
        Dim wk_r As Double
        Dim wk_max_tim As Long
        Dim ky As Double
        Dim kx As Double
        Dim iy0 As Double
        Dim ix0 As Double
        Dim x1, y1 As Integer
        Dim x2, y2 As Integer
        Dim my_pen As New Pen(Color.Black)
        Dim my_font11 As New Font("ＭＳ ゴシック", 9)
        g.Clear(Color.White)
        Pic_加速度時刻歴.Refresh()
        If dcnt.wsns <= 1 Then Exit Sub
        m = 0
        wk_max = 0.0
        ' m is an Integer, so the peak is rounded when stored, and the scale below is built from
        ' that rounded value.
        For i = 0 To dcnt.wsns - 1
            If m < Math.Abs(dwav_NS.dat(i)) Then
                m = Math.Abs(dwav_NS.dat(i))
            End If
        Next i
        wk_r = 1.0
        ' When max_sw is 1 the trace is rescaled so its peak equals dwav_NS.max, and the scale is
        ' built from that target value.
        If dwav_NS.max_sw = 1 Then
            wk_r = dwav_NS.max / m
            m = dwav_NS.max
        End If

        ' The body adds 99 and Next adds 1, so i runs 0, 100, 200 and so on. wk_max becomes the
        ' first multiple of 100 strictly above m: m 245 gives 300, and m 300 gives 400.
        For i = 0 To 10000
            If i * 1.0 > m Then
                wk_max = i * 1.0
                Exit For
            End If
            i = i + 100 - 1
        Next

        ' From 2000 upward the scale steps by 1000 instead, so 2450 gives 3000.
        If m >= 2000 Then
            For i = 0 To 10000
                If i * 1.0 > m Then
                    wk_max = i * 1.0
                    Exit For
                End If
                i = i + 1000 - 1
            Next
        End If

        ' The same stepping by 10 gives wk_max_tim, the first multiple of 10 at or above the whole
        ' seconds of wsns × tim. For 2048 samples at 0.01 s the duration is 20.48, truncated to
        ' 20, which gives 20. A duration under 1 s or over 3600 s leaves it 0 and skips the plot.
        wk_max_tim = 0
        For i = 0 To 3600
            If Int(dcnt.wsns * dwav_NS.tim) <= i Then
                wk_max_tim = i
                Exit For
            End If
            i = i + 10 - 1
        Next

        If wk_max_tim = 0 Then GoTo L1
        ' ky maps wk_max_tim seconds onto 542 px horizontally, and kx maps wk_max onto 91 px on
        ' each side of the zero line. For 20 s that is 27.1 px/s; with wk_max 300, a sample of 150
        ' gal lands 45.5 px above y 96.
        ky = 542.0 / wk_max_tim
        kx = 91.0 / wk_max
        ix0 = 5.0
        iy0 = 96.0
        my_pen.Color = Color.Black
        ' Consecutive samples are joined by straight lines, and the Integer assignments round each
        ' coordinate to a pixel.
        For i = 0 To dcnt.wsns - 2

            x1 = ix0 + (ky * (i * dwav_NS.tim))
            x2 = ix0 + (ky * ((i + 1) * dwav_NS.tim))

            y1 = iy0 - (kx * dwav_NS.dat(i) * wk_r)
            y2 = iy0 - (kx * dwav_NS.dat(i + 1) * wk_r)

            g.DrawLine(my_pen, x1, y1, x2, y2)
        Next
        g.DrawString("最大加速度 " + Format(dwav_NS.max_wav, "####0.000") + "gal", my_font11, Brushes.Black, 400.0F, 10.0F)
        g.DrawString("      時間 " + Format(dwav_NS.max_tim, "") + "sec", my_font11, Brushes.Black, 400.0F, 24.0F)
        g.DrawString("  データ数 " + Format(dcnt.wsns, "") + "個", my_font11, Brushes.Black, 400.0F, 38.0F)
        g.DrawString("      間隔 " + Format(dwav_NS.tim, "") + "sec", my_font11, Brushes.Black, 400.0F, 52.0F)
        Pic_加速度時刻歴.Refresh()
L1:
    End Sub

    ''' <summary>
    ''' Draws the frame, the time ticks and labels, and the acceleration ticks on the grey panel. It
    ''' uses the same wk_max and wk_max_tim rules as the plot so that the two scales line up.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴軸値(ByVal g As Graphics)
        Dim i As Integer
        Dim wk_max As Double
        Dim m As Integer
        Dim wk_m As Double
        Dim wk_max_tim As Long
        Dim kx As Double
        Dim ky As Double
        Dim ix0 As Double
        Dim iy0 As Double
        Dim ixx1, iyy1 As Integer
        Dim ixx2, iyy2 As Integer
        Dim my_pen As New Pen(Color.Black)
        g.Clear(Color.Gainsboro)
        ' Frame edges run over 0..631 × 0..262.
        g.DrawLine(my_pen, 0, 0, 631, 0)
        g.DrawLine(my_pen, 631, 0, 631, 262)
        g.DrawLine(my_pen, 631, 262, 0, 262)
        g.DrawLine(my_pen, 0, 262, 0, 0)

        Pic_加速度時刻歴軸値.Refresh()
        If dcnt.wsns <= 1 Then Exit Sub
        m = 0
        wk_max = 0.0
        For i = 0 To dcnt.wsns - 1
            If m < Math.Abs(dwav_NS.dat(i)) Then
                m = Math.Abs(dwav_NS.dat(i))
            End If
        Next i
        wk_m = 1.0
        If dwav_NS.max_sw = 1 Then
            wk_m = dwav_NS.max / m
            m = dwav_NS.max
        End If

        For i = 0 To 10000
            If i * 1.0 > m Then
                wk_max = i * 1.0
                Exit For
            End If
            i = i + 100 - 1
        Next

        If m >= 2000 Then
            For i = 0 To 10000
                If i * 1.0 > m Then
                    wk_max = i * 1.0
                    Exit For
                End If
                i = i + 1000 - 1
            Next
        End If

        wk_max_tim = 0
        For i = 0 To 3600
            If Int(dcnt.wsns * dwav_NS.tim) <= i Then
                wk_max_tim = i
                Exit For
            End If
            i = i + 10 - 1
        Next

        ky = 542.0 / wk_max_tim
        kx = 91.0 / wk_max
        ix0 = 53.0                                      'X軸 (秒)   原点
        iy0 = 221.0                                     'Y軸 (gal)  原点

        If wk_max_tim = 0 Then GoTo L1
        Dim my_font11 As New Font("ＭＳ ゴシック", 9)
        Dim dx As Integer
        ' Time tick step is 10 s, raised to 20 s above 100 s and to 30 s above 200 s.
        i = 10
        If wk_max_tim > 100 Then
            i = 20
        End If
        If wk_max_tim > 200 Then
            i = 30
        End If
        For m = 0 To wk_max_tim Step i                    ' m秒目表示
            ' Time ticks start at x 61, which is the plot's x origin 5 plus the 56 px offset used
            ' when the plot is stamped onto this panel.
            ixx1 = 61.0 + ky * m
            ixx2 = 61.0 + ky * m
            iyy1 = iy0
            iyy2 = iy0 + 7.0

            g.DrawLine(my_pen, ixx1, iyy1, ixx2, iyy2)
            ' Labels are padded with spaces to five characters so they right-align, then shifted
            ' 26 px left of the tick.
            g.DrawString(Microsoft.VisualBasic.Space(5 - Len(Format(m, "###0"))) + m.ToString, my_font11, Brushes.Black, CSng(ixx1 - 26), CSng(iyy2 + 2))
        Next
        g.DrawString("(秒)", my_font11, Brushes.Black, 600, CSng(iyy2 + 14))
        ' Acceleration tick spacing follows the scale: 25 up to 50, 50 up to 100, 1000 from 2000
        ' on, and 100 otherwise. For wk_max 300 the ticks fall at 0, ±100, ±200 and ±300.
        If Int(wk_max) <= 50.0 Then
            dx = 25
        ElseIf Int(wk_max) <= 100.0 Then
            dx = 50
        ElseIf Int(wk_max) <= 200.0 Then
            dx = 100
        ElseIf Int(wk_max) <= 400.0 Then
            dx = 100
        ElseIf Int(wk_max) >= 2000.0 Then
            dx = 1000
        Else
            dx = 100
        End If

        For m = 0 To Int(wk_max) Step dx
            ixx1 = ix0
            ixx2 = ix0 - 7.0
            iyy1 = 123.0 - kx * m
            iyy2 = iyy1
            g.DrawLine(my_pen, ixx1, iyy1, ixx2, iyy2)
            Dim my_str As String
            my_str = Microsoft.VisualBasic.Space(5 - Len(Format(m, "####0"))) + m.ToString
            g.DrawString(my_str, my_font11, Brushes.Black, CSng(ixx2 - 34), CSng(iyy2 - 5.0))
        Next

        ' The second loop walks down from 0 to label the negative side, so the 0 tick is drawn
        ' twice.
        For m = 0 To Int(-wk_max) Step -dx
            ixx1 = ix0
            ixx2 = ix0 - 7.0
            iyy1 = 123.0 - kx * m
            iyy2 = iyy1
            g.DrawLine(my_pen, ixx1, iyy1, ixx2, iyy2)

            Dim my_str As String
            my_str = Microsoft.VisualBasic.Space(5 - Len(Format(m, "####0"))) + m.ToString
            g.DrawString(my_str, my_font11, Brushes.Black, CSng(ixx2 - 34), CSng(iyy2 - 5.0))
        Next
        g.DrawString("(gal)", my_font11, Brushes.Black, CSng(ixx1 - 35), 13)
        g.DrawLine(my_pen, 53, 32, 53, 213)               ' Ｙ軸
        g.DrawLine(my_pen, 61, 221, 603, 221)               ' Ｘ軸
        Pic_加速度時刻歴軸値.Refresh()
L1:
    End Sub
    ''' <summary>
    ''' Axis panel for the velocity plot. The layout matches the acceleration axes, but it is built
    ''' from dwav_AS, has no 1000-step scale, and sets a minimum scale for small velocities.
    ''' </summary>
    Private Sub myPainting_補正後時刻歴軸値(ByVal g As Graphics)
        Dim i As Integer
        Dim wk_max As Double
        Dim m As Integer
        Dim wk_r As Double
        Dim wk_max_tim As Long
        Dim ky As Double
        Dim kx As Double
        Dim iy0 As Double
        Dim ix0 As Double
        Dim x1, y1 As Integer
        Dim x2, y2 As Integer
        Dim my_pen As New Pen(Color.Black)
        g.Clear(Color.Gainsboro)
        g.DrawLine(my_pen, 0, 0, 631, 0)
        g.DrawLine(my_pen, 631, 0, 631, 262)
        g.DrawLine(my_pen, 631, 262, 0, 262)
        g.DrawLine(my_pen, 0, 262, 0, 0)
        Pic_補正後時刻歴軸値.Refresh()
        If dcnt.wsns <= 1 Then Exit Sub
        ' A one-element array means no velocity has been computed yet; Button1 sets this marker.
        If dwav_AS.dat.Length = 1 Then Exit Sub
        m = 0
        wk_max = 0.0
        For i = 0 To dcnt.wsns - 1
            If m < Math.Abs(dwav_AS.dat(i)) Then
                m = Math.Abs(dwav_AS.dat(i))
            End If
        Next i
        wk_r = 1.0

        For i = 0 To 10000
            If i * 1.0 > m Then
                wk_max = i * 1.0
                Exit For
            End If
            i = i + 100 - 1
        Next

        ' Small velocities get a tighter scale: m below 25 gives 25, and 25 to 49 gives 50,
        ' instead of 100.
        If m < 50 Then
            wk_max = 50.0
        End If
        If m < 25 Then
            wk_max = 25.0
        End If


        wk_max_tim = 0
        For i = 0 To 3600
            ' Uses dwav_AS.tim, which Btn_0601 copies from dwav_NS.tim, so both charts share one
            ' time axis.
            If Int(dcnt.wsns * dwav_AS.tim) <= i Then
                wk_max_tim = i
                Exit For
            End If
            i = i + 10 - 1
        Next

        ky = 542.0 / wk_max_tim
        kx = 91.0 / wk_max
        ix0 = 53.0                                      'X軸 (秒)   原点
        iy0 = 221.0                                     'Y軸 (gal)  原点

        If wk_max_tim = 0 Then GoTo L1
        Dim x1a, y1a As Integer
        Dim x2a, y2a As Integer
        Dim my_font11 As New Font("ＭＳ ゴシック", 9)

        Dim dx As Integer
        i = 10
        If wk_max_tim > 100 Then
            i = 20
        End If
        If wk_max_tim > 200 Then
            i = 30
        End If
        For m = 0 To wk_max_tim Step i                    ' m秒目表示
            x1a = 61.0 + ky * m
            x2a = 61.0 + ky * m

            y1a = iy0
            y2a = iy0 + 7.0

            g.DrawLine(my_pen, x1a, y1a, x2a, y2a)
            g.DrawString(Microsoft.VisualBasic.Space(5 - Len(Format(m, "###0"))) + m.ToString, my_font11, Brushes.Black, CSng(x1a - 26), CSng(y2a + 2))
        Next
        g.DrawString("(秒)", my_font11, Brushes.Black, 600, CSng(y2a + 14))

        If Int(wk_max) <= 50.0 Then
            dx = 25
        ElseIf Int(wk_max) <= 100.0 Then
            dx = 50
        ElseIf Int(wk_max) <= 200.0 Then
            dx = 100
        ElseIf Int(wk_max) <= 400.0 Then
            dx = 100
        ElseIf Int(wk_max) >= 2000.0 Then
            dx = 1000
        Else
            dx = 100
        End If

        For m = 0 To Int(wk_max) Step dx
            x1a = ix0
            x2a = ix0 - 7.0
            y1a = 123.0 - kx * m
            y2a = y1a
            g.DrawLine(my_pen, x1a, y1a, x2a, y2a)
            Dim my_str As String
            my_str = Microsoft.VisualBasic.Space(5 - Len(Format(m, "####0"))) + m.ToString
            g.DrawString(my_str, my_font11, Brushes.Black, CSng(x2a - 34), CSng(y2a - 5.0))
        Next

        For m = 0 To Int(-wk_max) Step -dx
            x1a = ix0
            x2a = ix0 - 7.0
            y1a = 123.0 - kx * m
            y2a = y1a

            g.DrawLine(my_pen, x1a, y1a, x2a, y2a)
            Dim my_str As String
            my_str = Microsoft.VisualBasic.Space(5 - Len(Format(m, "####0"))) + m.ToString
            g.DrawString(my_str, my_font11, Brushes.Black, CSng(x2a - 34), CSng(y2a - 5.0))
        Next
        g.DrawString("(cm/s)", my_font11, Brushes.Black, CSng(x1a - 35), 13)
        g.DrawLine(my_pen, 53, 32, 53, 213)               ' Ｙ軸
        g.DrawLine(my_pen, 61, 221, 603, 221)               ' Ｘ軸
        Pic_補正後時刻歴軸値.Refresh()
L1:
    End Sub

    ''' <summary>
    ''' Draws the velocity trace and text for peak velocity, its time and the PSI value. Its scale
    ''' rules match myPainting_補正後時刻歴軸値 so the stamped plot lines up with those axes.
    ''' </summary>
    Private Sub myPainting_補正後時刻歴(ByVal g As Graphics)
        Dim i As Integer
        Dim wk_max As Double
        Dim m As Integer
        Dim wk_r As Double
        Dim wk_max_tim As Long
        Dim ky As Double
        Dim kx As Double
        Dim iy0 As Double
        Dim ix0 As Double
        Dim x1, y1 As Integer
        Dim x2, y2 As Integer
        Dim my_pen As New Pen(Color.Black)
        Dim my_font11 As New Font("ＭＳ ゴシック", 9)
        g.Clear(Color.White)
        Pic_補正後時刻歴.Refresh()

        If dcnt.wsns <= 1 Then
            Exit Sub
        End If
        If dwav_AS.dat.Length = 1 Then
            Exit Sub
        End If
        m = 0
        wk_max = 0.0
        For i = 0 To dcnt.wsns - 1
            If m < Math.Abs(dwav_AS.dat(i)) Then
                m = Math.Abs(dwav_AS.dat(i))
            End If
        Next i
        ' wk_r stays 1, so the velocity trace is never rescaled.
        wk_r = 1.0

        For i = 0 To 10000
            If i * 1.0 > m Then
                wk_max = i * 1.0
                Exit For
            End If
            i = i + 100 - 1
        Next

        If m < 50 Then
            wk_max = 50.0
        End If
        If m < 25 Then
            wk_max = 25.0
        End If

        wk_max_tim = 0
        For i = 0 To 3600
            If Int(dcnt.wsns * dwav_AS.tim) <= i Then
                wk_max_tim = i
                Exit For
            End If
            i = i + 10 - 1
        Next

        If wk_max_tim = 0 Then GoTo L1
        ' The title label is set only when a trace is actually drawn.
        Lbl_title2.Text = "速度時刻歴"
        ky = 542.0 / wk_max_tim
        kx = 91.0 / wk_max
        ix0 = 5.0
        iy0 = 96.0
        my_pen.Color = Color.Black
        For i = 0 To dcnt.wsns - 2
            x1 = ix0 + (ky * (i * dwav_AS.tim))
            x2 = ix0 + (ky * ((i + 1) * dwav_AS.tim))
            y1 = iy0 - (kx * dwav_AS.dat(i) * wk_r)
            y2 = iy0 - (kx * dwav_AS.dat(i + 1) * wk_r)
            g.DrawLine(my_pen, x1, y1, x2, y2)
        Next

        g.DrawString("  最大速度 " + Format(dwav_AS.max_wav, "####0.000") + "cm/s", my_font11, Brushes.Black, 400.0F, 10.0F)
        g.DrawString("      時間 " + Format(dwav_AS.max_tim, "") + "sec", my_font11, Brushes.Black, 400.0F, 24.0F)
        ' dwav_AS.max holds the PSI value read from psi.out.
        g.DrawString(" 　　PSI値 " + Format(dwav_AS.max, "0.0"), my_font11, Brushes.Red, 400.0F, 38.0F)
        Pic_補正後時刻歴.Refresh()

L1:
    End Sub

    ''' <summary>
    ''' Exports the velocity wave in the layout Button1 reads, a count,step line followed by one
    ''' value per line, so the file can be loaded back.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Errors before a file is chosen only restore the directory; later ones exit through L1,
        ' which closes and removes the partial file and shows a message.
        On Error GoTo L0
        'フィルタの設定
        Form1.SaveFileDialog2.InitialDirectory = ""
        Form1.SaveFileDialog2.FileName = "無題.txt"
        Form1.SaveFileDialog2.Filter = "波形ﾌｧｲﾙ(*.txt)|*.txt"
        If Form1.SaveFileDialog2.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim sw As StreamWriter
        Dim sFName As String
        Dim i As Long
        On Error GoTo L1
        sFName = Form1.SaveFileDialog2.FileName
        sw =
        My.Computer.FileSystem.OpenTextFileWriter(sFName, False, System.Text.Encoding.GetEncoding("shift_jis"))
        sw.WriteLine(Format(dcnt.wsns, "") + "," + Format(dwav_AS.tim, ""))
        ' Writes indices 0 to wsns−1. Before a PSI run the array has one element, so for a count
        ' above 1 the indexing raises an error that is handled at L1.
        For i = 0 To dcnt.wsns - 1
            sw.WriteLine(Format(dwav_AS.dat(i), "#######0.00000000"))
        Next
        sw.Close()
        MsgBox(sFName + "を作成しました", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "確認")

L0:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
L1:
        If Not sw Is Nothing Then
            sw.Close()
            Kill(sFName)
        End If
        MsgBox("波形ﾌｧｲﾙを作成出来ません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
    End Sub

    ''' <summary>
    ''' Computes velocity and PSI through psi.exe, exchanging files in DYN_PATH: psi_acc.txt goes
    ''' in, and psi_vel.txt and psi.out come back. The steps run in order: write the input, run and
    ''' wait, read the outputs, repaint, save the images, write the report.
    ''' </summary>
    Private Sub Btn_0601_Click(sender As Object, e As EventArgs) Handles Btn_0601.Click
        Dim myData As String
        Dim pStream As System.IO.StreamWriter
        If Protect.SP_MODE = -1 Then
            MsgBox("評価版モードでは本機能は動作しません。" & vbCrLf & "モードを変更するには、『ヘルプ』－『バージョン情報』－『ユーザー登録』で設定を行ってください。", MsgBoxStyle.Information, "評価版")
            Exit Sub
        End If
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim error_flag As String = "速度PSIを算出できません。"
        Dim i As Long

        'ファイル書き込み　-----------------------------------------
        Dim sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("psi_acc.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' The input uses the same count,step header and eight-decimal lines as the export in
        ' Button2.
        sw.WriteLine(dcnt.wsns.ToString + "," + dwav_NS.tim.ToString)
        Dim d As Long
        For d = 0 To dcnt.wsns - 1
            sw.WriteLine(Format(dwav_NS.dat(d), "#######0.00000000"))
        Next
        sw.Close()

        ' The check runs after the input file is written, so a rejected wave still leaves
        ' psi_acc.txt in place.
        If dwav_NS.tim < 0.0001 Or dcnt.wsns < 1 Then
            GoTo L1
        End If

        ' The form stays disabled while the external program runs, so no other button can change
        ' the shared wave data during the run.
        Me.Enabled = False
        Dim ps As Process
        Try
            ps = Process.Start(New System.Diagnostics.ProcessStartInfo With {
                .FileName = "psi.exe",
                .WindowStyle = ProcessWindowStyle.Hidden
            })
        Catch
            Me.Enabled = True
            Me.Activate()
            MsgBox("速度のPSI値の計算にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End Try
        'プロセスの終了を待つ
        Do
            ' Polls with 10 ms waits. A nonzero exit code counts as failure, and then nothing is
            ' read back.
            If ps.HasExited = True Then
                Dim ret As Integer
                ret = ps.ExitCode
                ps.Close()
                ps.Dispose()
                If ret <> 0 Then
                    Me.Enabled = True
                    Me.Activate()
                    MsgBox("速度のPSI値の計算にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub
                End If
                Exit Do
            Else
                ps.WaitForExit(10)
            End If
        Loop
L0:
        Me.Enabled = True
        Me.Activate()
        '波形読込
        dwav_AS.dat = New Double(dcnt.wsns) {}
        Dim wk_max As Double
        wk_max = 0.0               'ﾃﾞｰﾀ最大値を初期化
        dwav_AS.tim = dwav_NS.tim
        dwav_AS.max_sw = 0
        dwav_AS.title = ""
        Dim MyFile As StreamReader =
    My.Computer.FileSystem.OpenTextFileReader("psi_vel.txt", System.Text.Encoding.GetEncoding("shift_jis"))
        ' psi_vel.txt must hold one velocity per line in sample order. Exactly wsns lines are
        ' read, and anything after them is ignored.
        For i = 0 To dcnt.wsns - 1
            myData = MyFile.ReadLine()
            dwav_AS.dat(i) = Val(myData)
        Next
        MyFile.Close()

        ' Same peak search as in Button1: the strict test keeps the earliest peak, and max_tim is
        ' (index+1) × tim.
        For i = 0 To dcnt.wsns - 1
            If wk_max < Math.Abs(dwav_AS.dat(i)) Then
                wk_max = Math.Abs(dwav_AS.dat(i))
                dwav_AS.max_tim = dwav_AS.tim * (i + 1)
                dwav_AS.max_wav = dwav_AS.dat(i)
            End If
        Next
        'ピークpsiのデータ取得
        MyFile =
    My.Computer.FileSystem.OpenTextFileReader("psi.out", System.Text.Encoding.GetEncoding("shift_jis"))
        ' Only the first line of psi.out is used, as the PSI value.
        myData = MyFile.ReadLine()
        dwav_AS.max = Val(myData)
        MyFile.Close()

        Dim g As Graphics
        g = Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(g)
        g.Dispose()
        ' Stamps each plot onto its axis panel at (56,27), which puts the plot origin (5,96) on
        ' the axes' origin (61,123), then saves the composite as a BMP in DYN_PATH. The axis panel
        ' keeps the stamped trace until it is next repainted.
        g = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        g.DrawImage(Pic_加速度時刻歴.Image, New Point(56, 27))
        g.Dispose()
        Pic_加速度時刻歴軸値.Refresh()
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形.BMP", Imaging.ImageFormat.Bmp)

        g = Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        g.DrawImage(Pic_補正後時刻歴.Image, New Point(56, 27))
        Pic_補正後時刻歴軸値.Refresh()
        Pic_補正後時刻歴軸値.Image.Save("補正後の波形.BMP", Imaging.ImageFormat.Bmp)

        g.Dispose()
        ' Writing the report is what lets Print_Click proceed. The file is created in DYN_PATH and
        ' overwritten on each run.
        pStream = My.Computer.FileSystem.OpenTextFileWriter("WAVE_EDIT.PDR", False, System.Text.Encoding.GetEncoding("shift_jis"))
        pStream.WriteLine("地震波形の編集")

        Dim work_line As String = ""
        ' The second line holds the dinf date and time fields, each passed through moji with 4,
        ' followed by eight spaces and dinf.df.
        work_line = moji(4, Format(dinf.dt(0), ""))
        work_line = work_line + moji(4, Format(dinf.dt(1), ""))
        work_line = work_line + moji(4, Format(dinf.dt(2), ""))
        work_line = work_line + moji(4, Format(dinf.tm(0), ""))
        work_line = work_line + moji(4, Format(dinf.tm(1), ""))
        work_line = work_line + moji(4, Format(dinf.tm(2), ""))

        work_line = work_line + Space(8) + dinf.df
        pStream.WriteLine(work_line)
        ' The remaining lines are fixed text written as is; only the last carries a computed
        ' value, the PSI value.
        pStream.WriteLine("$N0 地震波形の編集")
        pStream.WriteLine("$0  V2_GYO01.PFM")
        pStream.WriteLine("0   地震波形の編集")
        pStream.WriteLine("$0  V2_GYO01.PFM")
        pStream.WriteLine("$0  V2_GYO01.PFM")
        pStream.WriteLine("0   【地震波から速度のPSI値を算出します】")
        pStream.WriteLine("$0  V2_GYO01.PFM")
        pStream.WriteLine("$0  V2_GYO01.PFM")
        pStream.WriteLine("0    加速度時刻歴波形")
        pStream.WriteLine("$0                  WAVE_PRN0.PZK")
        pStream.WriteLine("$0  V2_GYO01.PFM")
        pStream.WriteLine("0    速度時刻歴波形")
        pStream.WriteLine("$0                  WAVE_PRN3.PZK")
        pStream.WriteLine("$0  V2_GYO01.PFM")
        pStream.WriteLine("0      速度のPSI値：" + Format(dwav_AS.max, "") + "cm/s$U0.5$Z")

        pStream.Close()
        Exit Sub
' Reached only by the GoTo for an invalid time step or count.
L1:
        MsgBox(error_flag, MsgBoxStyle.Exclamation, "エラー")
        If Not pStream Is Nothing Then
            pStream.Close()
        End If
    End Sub

    ''' <summary>
    ''' Needs a report from Btn_0601. It copies WAVE_EDIT.PDR to WAVE_EDIT.PDT, opens the copy in
    ''' the external viewer with the /PDTOPEN switch, and waits for the viewer to exit.
    ''' </summary>
    Private Sub Print_Click(sender As Object, e As EventArgs) Handles Print.Click
        Dim FName As String
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        FName = Dir("WAVE_EDIT.PDR", FileAttribute.Normal)
        If FName = "" Then
            MsgBox("未計算の為、印刷する帳票はありません。", MsgBoxStyle.Information, "帳票印刷")
            Exit Sub
        End If
        FileCopy("WAVE_EDIT.PDR", "WAVE_EDIT.PDT")
        Me.Enabled = False
        Dim pss As Process
        Try
            pss = Process.Start("VIEWAEC2007.EXE", "/PDTOPEN=WAVE_EDIT.PDT")
        Catch
            Me.Enabled = True
            Me.Activate()
            MsgBox("帳票印刷にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End Try
        'プロセスの終了を待つ
        Do
            If pss.HasExited = True Then
                Dim ret As Integer
                ret = pss.ExitCode
                pss.Close()
                pss.Dispose()
                If ret <> 0 Then
                    Me.Enabled = True
                    Me.Activate()
                    MsgBox("帳票印刷にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub
                End If
                Exit Do
            Else
                pss.WaitForExit(10)
            End If
        Loop
        Me.Enabled = True
        Me.Activate()

        ' Runs only after a zero exit code, so the report takes on the .PDT as the viewer left it.
        ' After a launch failure or a nonzero exit, the .PDR stays as it was.
        FileCopy("WAVE_EDIT.PDT", "WAVE_EDIT.PDR")
    End Sub

    ''' <summary>
    ''' Closes the dialog with DialogResult OK; nothing here clears the loaded wave or velocity
    ''' data.
    ''' </summary>
    Private Sub OK_Button_Click_1(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
