' Loads NS and EW horizontal acceleration records from text files into the shared dwav_NS, dwav_EW
' and dcnt globals and plots them into bitmaps behind the picture boxes. It then combines them
' into one rotated component, dwav_AS = NS·cos ψ + EW·sin ψ. The angle ψ comes from the text box,
' from the sample with the longest NS–EW vector, or from a sweep that runs psi.exe once per whole
' degree. Each computation saves BMP snapshots and writes WAVE_EDIT.PDR and list files under
' relative names, so most steps first switch drive and directory to DYN_PATH. Load must run first,
' because it creates the bitmaps that every painter draws into.
Option Strict Off
Option Explicit On
Imports System.IO
Public Class Dialog14
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Before the open dialog is shown, this holds the folder of the last opened wave file, taken
    ''' from the registry, and it is then overwritten with the chosen file's full path.
    ''' </summary>
    Dim Wave_path As String '入力の波形ファイル指定時に利用
    ''' <summary>
    ''' Each of these bitmaps is created in Load at its picture box's size and assigned as that
    ''' box's Image. The rest of the class reaches them only through Pic_*.Image, so a box's image
    ''' must not be replaced without recreating its bitmap.
    ''' </summary>
    Dim bmap_加速度時刻歴 As Bitmap
    Dim bmap_加速度時刻歴軸値 As Bitmap
    Dim bmap_補正後時刻歴 As Bitmap
    Dim bmap_補正後時刻歴軸値 As Bitmap
    Dim bmap_NS As Bitmap
    Dim bmap_EW As Bitmap
    ''' <summary>
    ''' Set to 0 by the maximum-value and fixed-angle corrections and to 1 by the PSI sweep.
    ''' Button1_Click_1 reads it to choose between acc_list.txt and psi_list.txt. Until one of those
    ''' buttons runs it keeps the Integer default 0.
    ''' </summary>
    Dim wave_mode As Integer

    ''' <summary>
    ''' DialogResult is set before Close so that a caller using ShowDialog can tell OK from Cancel.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mirrors OK_Button_Click but reports Cancel to the caller.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hands the report to the external viewer. WAVE_EDIT.PDR is deleted by Load and by each wave
    ''' load and is written by the three correction buttons, so after a fresh load this reports that
    ''' there is nothing to print.
    ''' </summary>
    Private Sub Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print.Click
        '印刷
        ChDrive(DYN_PATH)
        ' Dir and FileCopy below use bare file names, so the current drive and directory must be
        ' DYN_PATH before the existence check.
        ChDir(DYN_PATH)
        If Dir("WAVE_EDIT.PDR") = "" Then
            MsgBox("未計算の為、印刷する帳票はありません。", vbInformation, "帳票印刷")
            Exit Sub
        End If
        ' The viewer is given a .PDT copy rather than the .PDR itself, so the report written by
        ' the last computation is left in place until the viewer exits with code 0.
        FileCopy("WAVE_EDIT.PDR", "WAVE_EDIT.PDT")

        Dim obj_process As System.Diagnostics.Process

        ' The form is disabled while the viewer runs so no other button can start work. Both exit
        ' paths below re-enable and activate it before any message box is shown.
        Me.Enabled = False
        obj_process = System.Diagnostics.Process.Start("VIEWAEC2007.EXE", "/PDTOPEN=WAVE_EDIT.PDT")

        ' Polls in 10 ms slices until the viewer process has ended. The handler does not return
        ' before then, so the form's own controls do not respond during the viewer session.
        Do While Not obj_process.HasExited
            obj_process.WaitForExit(10)
        Loop
        Dim ret_Code As Integer
        ret_Code = obj_process.ExitCode
        obj_process.Close()
        obj_process.Dispose()
        ' Any non-zero exit code counts as a failure. In that case the .PDT is not copied back and
        ' the .PDR stays as it was.
        If ret_Code <> 0 Then
            Me.Enabled = True
            Me.Activate()
            MsgBox("帳票印刷にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If
        Me.Enabled = True
        Me.Activate()
        ' After a successful run, the viewer's copy is written back over the report so both files
        ' match for the next print.
        FileCopy("WAVE_EDIT.PDT", "WAVE_EDIT.PDR")
    End Sub

    ''' <summary>
    ''' Writes dwav_AS in the same text layout that the NS and EW loaders parse: a first line
    ''' "count,interval", then one sample per line. A saved result can therefore be loaded back as a
    ''' component. Each wave load shrinks dwav_AS.dat to one element, so a length of 1 or less means
    ''' no correction has been computed since.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_002.Click
        '名前を付けて保存
        On Error GoTo Btn2_Err
        If dwav_AS.dat.Length <= 1 Then
            MsgBox("未計算の為、保存する波形はありません。", vbInformation, "名前を付けて保存")
            Exit Sub
        End If
        ' Borrows Form1's save dialog. An empty InitialDirectory leaves the starting folder to the
        ' dialog, and the filter limits the choice to .txt files.
        Form1.SaveFileDialog2.InitialDirectory = ""
        Form1.SaveFileDialog2.FileName = "無題.txt"
        Form1.SaveFileDialog2.Filter =
            "波形ﾌｧｲﾙ(*.txt)|*.txt"
        If Form1.SaveFileDialog2.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        ' The directory is reset after the dialog closes. The dialog's FileName is a full path, so
        ' the file still goes to the folder the user picked.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim FileSaveName As String
        Dim writer As StreamWriter
        FileSaveName = Form1.SaveFileDialog2.FileName
        writer = My.Computer.FileSystem.OpenTextFileWriter(FileSaveName, False, System.Text.Encoding.GetEncoding("shift_jis"))
        ' The count is dcnt.wsns, the count of the last loaded component, and the interval is
        ' dwav_AS.tim. For example, 2000 samples at 0.01 s give the header "2000,0.01".
        writer.WriteLine(Format(dcnt.wsns, "") & "," & Format(dwav_AS.tim, ""))

        For i As Long = 0 To dcnt.wsns - 1
            ' The format keeps at least one integer digit and exactly eight decimals, e.g. 12.3456
            ' becomes "12.34560000" and -0.5 becomes "-0.50000000".
            writer.WriteLine(Format(dwav_AS.dat(i), "#######0.00000000"))
        Next
        writer.Close()
        MsgBox(FileSaveName & "を作成しました", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "確認")
        Exit Sub
' Any error raised by the dialog or the write ends here. The writer is closed if it was opened and
' the directory is restored, and no message is shown.
Btn2_Err:
        '*****エラー時の処理*****
        If writer IsNot Nothing Then writer.Close()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    ''' <summary>
    ''' Reads the user's NS file into dwav_NS and dcnt.wsns, checks it against any EW component
    ''' already held, and then redraws the raw and corrected plots. Errors raised before a file is
    ''' chosen go to Dialog14_Err3, which only restores the directory. Errors while reading go to
    ''' err110.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_007.Click
        'NS波の読込
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        On Error GoTo Dialog14_Err3
        Dim i_len As Integer
        Dim j As Long
        ' Both loaders share the registry value RecentFile6 under Wdyn_xx3/Recent Files for the
        ' last file opened. When it is empty, the dialog starts in DYN_PATH\WAVE_DATA.
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = vbNullString Then
            Wave_path = DYN_PATH & "\WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")
            i_len = Len(Wave_path)
            ' Scans backwards for the last backslash, so j ends as the length of the name after
            ' it. For "C:\W\a.txt" (length 10), j stops at 5 and Left keeps 5 characters, "C:\W\",
            ' which is the folder with its trailing separator. With no backslash, j reaches the
            ' full length and Left returns an empty string.
            For j = 0 To i_len - 1
                If "\" = Mid(Wave_path, i_len - j, 1) Then Exit For
            Next
            Wave_path = Microsoft.VisualBasic.Left(Wave_path, i_len - j)
        End If
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        OpenFileDialog3.Filter =
            "すべてのファイル (*.*)|*.*"
        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' From here Wave_path holds the full path of the chosen file.
        Wave_path = OpenFileDialog3.FileName

        ' The handler switches from the dialog's error target to err110 for the reading phase, so
        ' read failures reset the NS state and show a message.
        On Error GoTo 0
        Dim r As StreamReader
        Dim fileName As String
        fileName = OpenFileDialog3.FileName
        FreeFile()
        On Error GoTo err110
        Dim SelectafterFileName As String
        i_len = Len(fileName)
        ' The same backward scan as above, here used with Right to keep the text after the last
        ' backslash. For "C:\W\a.txt" that is "a.txt", which becomes the title and the label text.
        For j = 0 To i_len - 1
            If "\" = Mid(fileName, i_len - j, 1) Then Exit For
        Next
        SelectafterFileName = Microsoft.VisualBasic.Right(fileName, j)
        ' The bare file name is kept in the shared dwav record's title as well as in the NS labels
        ' set after a successful read.
        dwav.title = SelectafterFileName
        Dim A_max As Double
        Dim i_flag As Integer
        Dim s As String
        Dim sArr() As String

        ' The label is cleared first, so a failed read leaves no stale title on screen.
        lbl_title_ns.Text = ""
        r = My.Computer.FileSystem.OpenTextFileReader(fileName, System.Text.Encoding.GetEncoding("shift_jis"))
        A_max = 0
        i_flag = 0
        While Not r.EndOfStream
            s = r.ReadLine()
            ' Tabs and spaces become commas, so any mix of separators and line breaks works. The
            ' reader works on tokens, not lines. For example, "3 0.01" followed by lines "10",
            ' "-20", "5" yields the tokens 3, 0.01, 10, -20, 5.
            sArr = s.Trim(" "c).Replace(Microsoft.VisualBasic.ControlChars.Tab, ",").Replace(" ", ",").Split(",")
            For j = 0 To sArr.Count - 1
                ' Empty tokens, produced by runs of separators such as "1,,2" or double spaces,
                ' are skipped and do not advance i_flag.
                If sArr(j).Equals("") Then Continue For
                '件数読込
                If i_flag = 0 Then
                    ' The first token is the sample count. Val reads a leading number and ignores
                    ' the rest, so "12abc" gives 12 and a non-numeric token gives 0. A count of 0
                    ' stops parsing right after the interval, and the wsns < 1 check further down
                    ' then sends the load to err110.
                    dcnt.wsns = CLng(Val(sArr(j)))
                    ' Counts above 32768 are refused before any array is allocated.
                    If dcnt.wsns > 32768 Then
                        GoTo Dialog14_err500
                    End If
                    ' Bounds 0 to wsns give wsns+1 elements. The painters test Length > 1, so any
                    ' count of 1 or more marks the component as loaded.
                    ReDim dwav_NS.dat(0 To dcnt.wsns)
                    '間隔読込
                ElseIf i_flag = 1 Then
                    ' The second token is the sampling interval, in seconds as the plot labels
                    ' show. It is multiplied by sample numbers to give times.
                    dwav_NS.tim = Val(sArr(j))
                    '波形読込
                Else
                    ' Samples start at the third token, so sample k has i_flag = k+2.
                    dwav_NS.dat(i_flag - 2) = Val(sArr(j))
                    If A_max < Math.Abs(dwav_NS.dat(i_flag - 2)) Then
                        A_max = Math.Abs(dwav_NS.dat(i_flag - 2))
                        ' The peak time is one-based: with an interval of 0.01 and the largest
                        ' magnitude at index 1, max_tim is 0.01 × 2 = 0.02. Because the test is a
                        ' strict <, an equal magnitude later on keeps the earlier sample.
                        dwav_NS.max_tim = dwav_NS.tim * (i_flag - 2 + 1)
                        dwav_NS.max_wav = dwav_NS.dat(i_flag - 2)
                    End If
                End If
                i_flag = i_flag + 1
                ' Parsing stops once exactly wsns samples are stored. The count and interval use
                ' i_flag 0 and 1, so three samples end with i_flag = 5 = 3+2. Tokens after that
                ' are ignored. A short file ends at end of stream and leaves the missing samples
                ' at 0.
                If i_flag = dcnt.wsns + 2 Then
                    GoTo Dialog14_Err2
                End If
            Next
        End While
' Reached by normal completion of the loop or by the jump after the last expected sample.
Dialog14_Err2:
        r.Close()

        ' When both components have an interval and the intervals differ, the file just read takes
        ' precedence and the EW component is cleared. Its one-element array then stops the
        ' painters from drawing it.
        If dwav_NS.tim > 0 And dwav_EW.tim > 0 Then
            If (dwav_NS.tim <> dwav_EW.tim) Then
                MsgBox("2成分の波形間隔が異なります。EW波を初期化しました。", MsgBoxStyle.Exclamation, "注意")
                dwav_EW.tim = 0
                dwav_EW.max_tim = 0
                dwav_EW.max = 0
                dwav_EW.max_wav = 0
                dwav_EW.title = ""
                Lbl_title_ew.Text = ""
                ReDim dwav_EW.dat(0)
            End If
        End If
        ' Lengths are wsns+1 from each load, so this compares the two sample counts. On a mismatch
        ' EW is cleared again, because both components share the single dcnt.wsns count.
        If dwav_NS.dat.Length > 1 And dwav_EW.dat.Length > 1 Then
            If (dwav_NS.dat.Length <> dwav_EW.dat.Length) Then
                MsgBox("2成分の波形時間が異なります。EW波を初期化しました。", MsgBoxStyle.Exclamation, "注意")
                dwav_EW.tim = 0
                dwav_EW.max_tim = 0
                dwav_EW.max = 0
                dwav_EW.max_wav = 0
                dwav_EW.title = ""
                Lbl_title_ew.Text = ""
                ReDim dwav_EW.dat(0)
            End If
        End If


        ' The chosen file is remembered only after the parse, so the next open dialog of either
        ' loader starts in its folder.
        SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' Deletes the old report because it described the previous components. Print then has
        ' nothing to show until a correction runs again.
        If Dir("WAVE_EDIT.PDR") <> "" Then Kill("WAVE_EDIT.PDR")

        lbl_title_ns.Text = "NS:" & SelectafterFileName
        ' wave1.Text carries the NS file name into the reports written by the correction buttons.
        wave1.Text = SelectafterFileName

        ' Each painter receives a Graphics on the bitmap behind its picture box. The Graphics is
        ' disposed right after use, and the painters call Refresh to show the result.
        Dim myGraphics As System.Drawing.Graphics
        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(myGraphics)
        myGraphics.Dispose()

        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(myGraphics)
        myGraphics.Dispose()

        myGraphics = System.Drawing.Graphics.FromImage(Pic_NS.Image)
        myPainting_NS(myGraphics)
        myGraphics.Dispose()
        ' Shrinking dwav_AS to one element makes both corrected painters clear their plots without
        ' drawing and makes Save As refuse. A new correction has to run before a result exists.
        ReDim dwav_AS.dat(0)
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(myGraphics)
        myGraphics.Dispose()
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(myGraphics)
        myGraphics.Dispose()
        ' A near-zero interval or an empty count is rejected only after the plots have been
        ' redrawn and the file has been remembered. err110 then shows the failure and resets the
        ' NS peak data.
        If (dwav_NS.tim < 0.001) Or (dcnt.wsns < 1) Then
            GoTo err110
        End If
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
' On failure the shared count and the NS peak fields, title and label are reset. dwav_NS.dat and
' dwav_NS.tim keep whatever was read.
err110:
        If r IsNot Nothing Then r.Close()
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.wsns = 0
        dwav_NS.max_tim = 0
        dwav_NS.max = 0
        dwav_NS.max_wav = 0
        dwav_NS.title = ""
        lbl_title_ns.Text = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
' Reached when the header count exceeds 32768. The same NS fields are reset as in err110 and the
' over-limit message is shown.
Dialog14_err500:
        r.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.wsns = 0
        dwav_NS.max_tim = 0
        dwav_NS.max = 0
        dwav_NS.max_wav = 0
        dwav_NS.title = ""
        lbl_title_ns.Text = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
' Reached from errors before the read starts, for example in the registry or dialog calls. It only
' restores the working directory, with no message.
Dialog14_Err3:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    ''' <summary>
    ''' Creates one bitmap per picture box at the box's current size and makes it that box's Image.
    ''' Graphics.FromImage(Pic_*.Image) elsewhere depends on this, so no painter may run before
    ''' Load.
    ''' </summary>
    Private Sub Dialog14_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        bmap_加速度時刻歴 = New Bitmap(Pic_加速度時刻歴.Size.Width, Pic_加速度時刻歴.Size.Height)
        Pic_加速度時刻歴.Image = CType(bmap_加速度時刻歴, Image)

        bmap_加速度時刻歴軸値 = New Bitmap(Pic_加速度時刻歴軸値.Size.Width, Pic_加速度時刻歴軸値.Size.Height)
        Pic_加速度時刻歴軸値.Image = CType(bmap_加速度時刻歴軸値, Image)

        bmap_補正後時刻歴 = New Bitmap(Pic_補正後時刻歴.Size.Width, Pic_補正後時刻歴.Size.Height)
        Pic_補正後時刻歴.Image = CType(bmap_補正後時刻歴, Image)

        bmap_補正後時刻歴軸値 = New Bitmap(Pic_補正後時刻歴軸値.Size.Width, Pic_補正後時刻歴軸値.Size.Height)
        Pic_補正後時刻歴軸値.Image = CType(bmap_補正後時刻歴軸値, Image)

        bmap_NS = New Bitmap(Pic_NS.Size.Width, Pic_NS.Size.Height)
        Pic_NS.Image = CType(bmap_NS, Image)

        bmap_EW = New Bitmap(Pic_EW.Size.Width, Pic_EW.Size.Height)
        Pic_EW.Image = CType(bmap_EW, Image)
        ' Removes a stale report from the current directory and empties both components, so the
        ' painters' Length > 1 tests start false and Print reports nothing to print.
        If Dir("WAVE_EDIT.PDR") <> "" Then Kill("WAVE_EDIT.PDR")
        ReDim dwav_NS.dat(0)
        ReDim dwav_EW.dat(0)
    End Sub

    ''' <summary>
    ''' Draws the NS curve alone into Pic_NS's bitmap at the same origin and scale as the other
    ''' curve painters. The correction buttons later paste this bitmap over the axis frame as the NS
    ''' snapshot.
    ''' </summary>
    Private Sub myPainting_NS(ByVal g As Graphics)   '波形描画
        Dim i_ext, i As Integer
        Dim dt_max As Integer
        Dim dt_flag As Double

        Dim peny As New Pen(Color.Black)
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim ixx, ixx_mode, iyy, iyy_mode As Integer
        Dim dxa, dya, xso, yso, A_max As Double
        Dim wave_data2 As Long
        g.Clear(Color.White)
        Pic_NS.Refresh()

        ' With one sample or none there is no segment to draw, so the plot stays blank white.
        If dcnt.wsns <= 1 Then
            GoTo Dialog14_Err1
        End If
        dt_max = 0
        dt_flag = 0
        If dwav_NS.dat.Length > 1 Then
            ' dt_max is an Integer, so each absolute sample is rounded to a whole number before
            ' comparison. A peak of 345.6 becomes 346.
            For i_ext = 0 To dcnt.wsns - 1
                If dt_max < Math.Abs(dwav_NS.dat(i_ext)) Then
                    dt_max = Math.Abs(dwav_NS.dat(i_ext))
                End If
            Next
            A_max = 1.0
            ' When max_sw is 1, the curve is rescaled so that its peak plots at dwav_NS.max. For
            ' example, a stored max of 200 against a data peak of 400 gives a factor of 0.5, and
            ' the axis range is then based on 200.
            If dwav_NS.max_sw = 1 Then
                A_max = dwav_NS.max / dt_max
                dt_max = dwav_NS.max
            End If
            ' The vertical range is the first multiple of 100 strictly above the peak. A peak of
            ' 346 gives 400 and a peak of exactly 300 gives 400. Above 10000 no value matches and
            ' dt_flag stays 0.
            For i_ext = 0 To 10000 Step 100
                If i_ext * 1.0 > dt_max Then
                    dt_flag = i_ext * 1.0
                    Exit For
                End If
            Next i_ext
            ' From 2000 upward the range steps in thousands instead, e.g. a peak of 2345 gives
            ' 3000.
            If dt_max >= 2000 Then
                For i_ext = 0 To 10000 Step 1000
                    If i_ext * 1.0 > dt_max Then
                        dt_flag = i_ext * 1.0
                        Exit For
                    End If
                Next i_ext
            End If

            wave_data2 = 0
            ' The time axis length is the duration rounded up to a multiple of 10 s. For 2000
            ' samples at 0.01, Int(20) = 20 gives 20, and 1234 samples at 0.01 give 12.34 → 12 →
            ' 20. Durations over 3600 s find no match and leave 0.
            For i_ext = 0 To 3600 Step 10
                If Int(dcnt.wsns * dwav_NS.tim) <= i_ext Then
                    wave_data2 = i_ext
                    Exit For
                End If
            Next i_ext

            ' A zero axis length, from a duration under one second or one beyond 3600 s, leaves
            ' the plot blank instead of dividing by zero.
            If wave_data2 = 0 Then
                GoTo Dialog14_Err1
            End If

            ' The full time axis spans 542 px and half the height spans 91 px. With an axis of 20
            ' s and a range of 400, dxa is 27.1 px/s and dya is 0.2275 px per unit. A sample of
            ' 100 at t = 1 s then lands at x = 5 + 27.1 = 32.1 → 32 and y = 96 − 22.75 = 73.25 →
            ' 73.
            dxa = 542 / wave_data2
            dya = 91 / dt_flag
            xso = 5
            yso = 96
            peny.Color = Color.Blue
            ' Joins sample i to sample i+1, so wsns samples give wsns−1 segments. Positive values
            ' plot above the zero line at y = 96.
            For i_ext = 0 To dcnt.wsns - 2
                ixx = CInt(xso + dxa * (i_ext * dwav_NS.tim))
                ixx_mode = CInt(xso + dxa * ((i_ext + 1) * dwav_NS.tim))
                iyy = CInt(yso - dya * dwav_NS.dat(i_ext) * A_max)
                iyy_mode = CInt(yso - dya * dwav_NS.dat(i_ext + 1) * A_max)
                g.DrawLine(peny, ixx, iyy, ixx_mode, iyy_mode)
            Next i_ext
            '最大値の表示
            g.DrawString("最大加速度 " & Format(dwav_NS.max_wav, "####0.000") & "gal", myFont, Brushes.Blue, 400, 10)
            g.DrawString("      時間 " & Format(dwav_NS.max_tim, "") & "sec", myFont, Brushes.Blue, 400, 24)
        End If
        Pic_NS.Refresh()
Dialog14_Err1:
    End Sub

    ''' <summary>
    ''' Mirrors myPainting_NS for dwav_EW: the same scaling rules, a red pen, and text rows 38 and
    ''' 52, drawn into Pic_EW's bitmap.
    ''' </summary>
    Private Sub myPainting_EW(ByVal g As Graphics)   '波形描画
        Dim i_ext, i As Integer
        Dim dt_max As Integer
        Dim dt_flag As Double

        Dim peny As New Pen(Color.Black)
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim ixx, ixx_mode, iyy, iyy_mode As Integer
        Dim dxa, dya, xso, yso, A_max As Double
        Dim wave_data2 As Long
        g.Clear(Color.White)
        Pic_EW.Refresh()

        If dcnt.wsns <= 1 Then
            GoTo Dialog14_Err1
        End If
        dt_max = 0
        dt_flag = 0
        If dwav_EW.dat.Length > 1 Then
            For i_ext = 0 To dcnt.wsns - 1
                If dt_max < Math.Abs(dwav_EW.dat(i_ext)) Then
                    dt_max = Math.Abs(dwav_EW.dat(i_ext))
                End If
            Next
            A_max = 1.0
            If dwav_EW.max_sw = 1 Then
                A_max = dwav_EW.max / dt_max
                dt_max = dwav_EW.max
            End If
            For i_ext = 0 To 10000 Step 100
                If i_ext * 1.0 > dt_max Then
                    dt_flag = i_ext * 1.0
                    Exit For
                End If
            Next i_ext
            If dt_max >= 2000 Then
                For i_ext = 0 To 10000 Step 1000
                    If i_ext * 1.0 > dt_max Then
                        dt_flag = i_ext * 1.0
                        Exit For
                    End If
                Next i_ext
            End If

            wave_data2 = 0
            For i_ext = 0 To 3600 Step 10
                If Int(dcnt.wsns * dwav_EW.tim) <= i_ext Then
                    wave_data2 = i_ext
                    Exit For
                End If
            Next i_ext

            If wave_data2 = 0 Then
                GoTo Dialog14_Err1
            End If

            dxa = 542 / wave_data2
            dya = 91 / dt_flag
            xso = 5
            yso = 96
            peny.Color = Color.Red
            For i_ext = 0 To dcnt.wsns - 2
                ixx = CInt(xso + dxa * (i_ext * dwav_EW.tim))
                ixx_mode = CInt(xso + dxa * ((i_ext + 1) * dwav_EW.tim))
                iyy = CInt(yso - dya * dwav_EW.dat(i_ext) * A_max)
                iyy_mode = CInt(yso - dya * dwav_EW.dat(i_ext + 1) * A_max)
                g.DrawLine(peny, ixx, iyy, ixx_mode, iyy_mode)
            Next i_ext
            '最大値の表示
            g.DrawString("最大加速度 " & Format(dwav_EW.max_wav, "####0.000") & "gal", myFont, Brushes.Red, 400, 38)
            g.DrawString("      時間 " & Format(dwav_EW.max_tim, "") & "sec", myFont, Brushes.Red, 400, 52)
        End If
        Pic_EW.Refresh()
Dialog14_Err1:
    End Sub

    ''' <summary>
    ''' Draws NS in blue and then EW in red on one plot. Each component is scaled with the same
    ''' rules as its single-component painter, and a component whose array has one element is
    ''' skipped.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴(ByVal g As Graphics)   '波形描画
        Dim i_ext, i As Integer
        Dim dt_max As Integer
        Dim dt_flag As Double

        Dim peny As New Pen(Color.Black)
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim ixx, ixx_mode, iyy, iyy_mode As Integer
        Dim dxa, dya, xso, yso, A_max As Double
        Dim wave_data2 As Long
        g.Clear(Color.White)
        Pic_加速度時刻歴.Refresh()

        If dcnt.wsns <= 1 Then
            GoTo Dialog14_Err1
        End If
        dt_max = 0
        dt_flag = 0
        If dwav_NS.dat.Length > 1 Then
            For i_ext = 0 To dcnt.wsns - 1
                If dt_max < Math.Abs(dwav_NS.dat(i_ext)) Then
                    dt_max = Math.Abs(dwav_NS.dat(i_ext))
                End If
            Next
            A_max = 1.0
            If dwav_NS.max_sw = 1 Then
                A_max = dwav_NS.max / dt_max
                dt_max = dwav_NS.max
            End If
            For i_ext = 0 To 10000 Step 100
                If i_ext * 1.0 > dt_max Then
                    dt_flag = i_ext * 1.0
                    Exit For
                End If
            Next i_ext
            If dt_max >= 2000 Then
                For i_ext = 0 To 10000 Step 1000
                    If i_ext * 1.0 > dt_max Then
                        dt_flag = i_ext * 1.0
                        Exit For
                    End If
                Next i_ext
            End If

            wave_data2 = 0
            For i_ext = 0 To 3600 Step 10
                If Int(dcnt.wsns * dwav_NS.tim) <= i_ext Then
                    wave_data2 = i_ext
                    Exit For
                End If
            Next i_ext

            If wave_data2 = 0 Then
                GoTo Dialog14_Err1
            End If

            dxa = 542 / wave_data2
            dya = 91 / dt_flag
            xso = 5
            yso = 96
            peny.Color = Color.Blue
            For i_ext = 0 To dcnt.wsns - 2
                ixx = CInt(xso + dxa * (i_ext * dwav_NS.tim))
                ixx_mode = CInt(xso + dxa * ((i_ext + 1) * dwav_NS.tim))
                iyy = CInt(yso - dya * dwav_NS.dat(i_ext) * A_max)
                iyy_mode = CInt(yso - dya * dwav_NS.dat(i_ext + 1) * A_max)
                g.DrawLine(peny, ixx, iyy, ixx_mode, iyy_mode)
            Next i_ext
            '最大値の表示
            g.DrawString("最大加速度 " & Format(dwav_NS.max_wav, "####0.000") & "gal", myFont, Brushes.Blue, 400, 10)
            g.DrawString("      時間 " & Format(dwav_NS.max_tim, "") & "sec", myFont, Brushes.Blue, 400, 24)
        End If
        ' dt_max is not reset before the EW scan, so EW's vertical range covers the larger of the
        ' two peaks. The NS curve above was already drawn against the NS peak alone.
        If dwav_EW.dat.Length > 1 Then
            For i_ext = 0 To dcnt.wsns - 1
                If dt_max < Math.Abs(dwav_EW.dat(i_ext)) Then
                    dt_max = Math.Abs(dwav_EW.dat(i_ext))
                End If
            Next
            A_max = 1.0
            If dwav_EW.max_sw = 1 Then
                A_max = dwav_EW.max / dt_max
                dt_max = dwav_EW.max
            End If
            For i_ext = 0 To 10000 Step 100
                If i_ext * 1.0 > dt_max Then
                    dt_flag = i_ext * 1.0
                    Exit For
                End If
            Next i_ext
            If dt_max >= 2000 Then
                For i_ext = 0 To 10000 Step 1000
                    If i_ext * 1.0 > dt_max Then
                        dt_flag = i_ext * 1.0
                        Exit For
                    End If
                Next i_ext
            End If

            wave_data2 = 0
            For i_ext = 0 To 3600 Step 10
                If Int(dcnt.wsns * dwav_EW.tim) <= i_ext Then
                    wave_data2 = i_ext
                    Exit For
                End If
            Next i_ext

            ' A zero EW axis length jumps past the final Refresh, leaving the NS curve in the
            ' bitmap but not yet shown.
            If wave_data2 = 0 Then
                GoTo Dialog14_Err1
            End If

            dxa = 542 / wave_data2
            dya = 91 / dt_flag
            xso = 5
            yso = 96
            peny.Color = Color.Red
            For i_ext = 0 To dcnt.wsns - 2
                ixx = CInt(xso + dxa * (i_ext * dwav_EW.tim))
                ixx_mode = CInt(xso + dxa * ((i_ext + 1) * dwav_EW.tim))
                iyy = CInt(yso - dya * dwav_EW.dat(i_ext) * A_max)
                iyy_mode = CInt(yso - dya * dwav_EW.dat(i_ext + 1) * A_max)
                g.DrawLine(peny, ixx, iyy, ixx_mode, iyy_mode)
            Next i_ext
            '最大値の表示
            g.DrawString("最大加速度 " & Format(dwav_EW.max_wav, "####0.000") & "gal", myFont, Brushes.Red, 400, 38)
            g.DrawString("      時間 " & Format(dwav_EW.max_tim, "") & "sec", myFont, Brushes.Red, 400, 52)
        End If
        Pic_加速度時刻歴.Refresh()
Dialog14_Err1:
    End Sub

    ''' <summary>
    ''' Draws the frame, tick marks and labels for the raw plots into a separate bitmap. The
    ''' correction buttons paste the curve bitmaps onto it at offset (56, 27). Curve origin (5, 96)
    ''' then lands at (61, 123), which is this frame's time origin and zero line.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴軸値(ByVal g As Graphics)   '軸値描画
        Dim i_ext, i As Integer
        Dim dt_max As Integer
        Dim dt_flag As Double
        Dim peny As New Pen(Color.Black)
        Dim myFont As Font
        Dim ix, iy, ix_mode, iy_mode As Integer
        Dim dxa, dya, xso, yso As Double
        Dim wave_data2 As Long
        g.Clear(Color.Gainsboro)
        ' A one-pixel border around the 632 × 263 bitmap. It is drawn even when there is no data,
        ' so an empty frame still shows.
        g.DrawLine(peny, 0, 0, 631, 0)
        g.DrawLine(peny, 631, 0, 631, 262)
        g.DrawLine(peny, 631, 262, 0, 262)
        g.DrawLine(peny, 0, 262, 0, 0)
        Pic_加速度時刻歴軸値.Refresh()

        If dcnt.wsns <= 1 Then
            GoTo Dialog14_Err1
        End If
        dt_max = 0
        dt_flag = 0
        ' The peak covers both components, but wave_data2 is overwritten by the EW block when EW
        ' is present. The time axis therefore follows EW whenever both are loaded.
        If dwav_NS.dat.Length > 1 Then
            For i_ext = 0 To dcnt.wsns - 1
                If dt_max < Math.Abs(dwav_NS.dat(i_ext)) Then
                    dt_max = Math.Abs(dwav_NS.dat(i_ext))
                End If
            Next
            wave_data2 = 0
            For i_ext = 0 To 3600 Step 10
                If Int(dcnt.wsns * dwav_NS.tim) <= i_ext Then
                    wave_data2 = i_ext
                    Exit For
                End If
            Next i_ext
        End If
        If dwav_EW.dat.Length > 1 Then
            For i_ext = 0 To dcnt.wsns - 1
                If dt_max < Math.Abs(dwav_EW.dat(i_ext)) Then
                    dt_max = Math.Abs(dwav_EW.dat(i_ext))
                End If
            Next
            wave_data2 = 0
            For i_ext = 0 To 3600 Step 10
                If Int(dcnt.wsns * dwav_EW.tim) <= i_ext Then
                    wave_data2 = i_ext
                    Exit For
                End If
            Next i_ext
        End If

        For i_ext = 0 To 10000 Step 100
            If i_ext * 1.0 > dt_max Then
                dt_flag = i_ext * 1.0
                Exit For
            End If
        Next i_ext

        If dt_max >= 2000 Then
            For i_ext = 0 To 10000 Step 1000
                If i_ext * 1.0 > dt_max Then
                    dt_flag = i_ext * 1.0
                    Exit For
                End If
            Next i_ext
        End If

        ' Both scales are computed before the zero check. These are Double divisions, so a zero
        ' divisor gives infinity rather than an exception, and the check below then ends the
        ' drawing.
        dxa = 542 / wave_data2
        dya = 91 / dt_flag
        xso = 53
        yso = 221
        If wave_data2 = 0 Then
            GoTo Dialog14_Err1
        End If
        myFont = New Font("ＭＳ ゴシック", 9)
        ' Time tick spacing grows with the axis length: 10 s up to 100 s, 20 s above 100, and 30 s
        ' above 200.
        Dim xstep As Integer = 10
        If wave_data2 > 100 Then
            xstep = 20
        End If
        If wave_data2 > 200 Then
            xstep = 30
        End If
        ' Tick x is 61 + dxa × t. For a 20 s axis, t = 0 sits at 61 and t = 20 at 61 + 542 = 603,
        ' the two ends of the baseline drawn at the end.
        For i_ext = 0 To wave_data2 Step xstep
            ix = CInt(xso + 8 + dxa * i_ext)
            ix_mode = CInt(xso + 8 + dxa * i_ext)
            iy = CInt(yso)
            iy_mode = CInt(yso + 7)
            g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
            ' Labels are padded with spaces to five characters so that the numbers right-align
            ' under their ticks, e.g. 20 becomes three spaces plus "20".
            g.DrawString(Space(5 - Len(Format(i_ext, "###0"))) & i_ext.ToString, myFont, Brushes.Black, ix - 26, iy_mode + 2)
        Next i_ext

        g.DrawString("(秒)", myFont, Brushes.Black, 600, iy_mode + 14)
        Dim i_ext_mode As Integer
        ' Picks the value-axis tick step from the range: 25 up to 50, 50 up to 100, 1000 from 2000
        ' upward, and 100 otherwise. A range of 400 gives ticks at 0, ±100, ±200, ±300 and ±400.
        If Int(dt_flag) <= 50 Then
            i_ext_mode = 25
        ElseIf Int(dt_flag) <= 100 Then
            i_ext_mode = 50
        ElseIf Int(dt_flag) <= 200 Then
            i_ext_mode = 100
        ElseIf Int(dt_flag) <= 400 Then
            i_ext_mode = 100
        ElseIf Int(dt_flag) >= 2000 Then
            i_ext_mode = 1000
        Else
            i_ext_mode = 100
        End If
        Dim Text_s As String
        ' Positive ticks rise from the zero line at y = 123. With a range of 400, the tick at 400
        ' sits at 123 − 91 = 32, the top end of the vertical axis line.
        For i_ext = 0 To Int(dt_flag) Step i_ext_mode
            ix = CInt(xso)
            ix_mode = CInt(xso - 7)
            iy = CInt(123 - dya * i_ext)
            iy_mode = iy
            g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
            Text_s = Space(5 - Len(Format(i_ext, "####0"))) & i_ext.ToString
            g.DrawString(Text_s, myFont, Brushes.Black, ix_mode - 34, iy_mode - 5)
        Next i_ext
        ' The same ticks mirrored below zero, reaching y = 214 at −400. Negative labels get one
        ' less pad space because the minus sign counts toward the five characters.
        For i_ext = 0 To Int(-dt_flag) Step -i_ext_mode
            ix = CInt(xso)
            ix_mode = CInt(xso - 7)
            iy = CInt(123 - dya * i_ext)
            iy_mode = iy
            g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
            Text_s = Space(5 - Len(Format(i_ext, "####0"))) & i_ext.ToString
            g.DrawString(Text_s, myFont, Brushes.Black, ix_mode - 34, iy_mode - 5)
        Next i_ext

        ' ix is still 53 after the tick loops, so the unit label starts at x = 18 above the top
        ' tick.
        g.DrawString("(gal)", myFont, Brushes.Black, ix - 35, 13)

        ' The vertical axis line runs from 32 to 213 and the baseline from 61 to 603, matching the
        ' ±91 px value range and the 542 px time range used by the curve painters.
        g.DrawLine(peny, 53, 32, 53, 213)
        g.DrawLine(peny, 61, 221, 603, 221)
        Pic_加速度時刻歴軸値.Refresh()
Dialog14_Err1:
    End Sub

    ''' <summary>
    ''' Axis frame for the corrected acceleration plot. It uses the same layout and rules as the raw
    ''' axis painter but sizes both axes from dwav_AS alone. A one-element dwav_AS, as after a wave
    ''' load, leaves only the empty bordered frame.
    ''' </summary>
    Private Sub myPainting_補正後時刻歴軸値(ByVal g As Graphics)   '軸値描画
        Dim i_ext, i As Integer
        Dim dt_max As Integer
        Dim dt_flag As Double
        Dim peny As New Pen(Color.Black)
        Dim myFont As Font
        Dim ix, iy, ix_mode, iy_mode As Integer
        Dim dxa, dya, xso, yso As Double
        Dim wave_data2 As Long
        g.Clear(Color.Gainsboro)
        g.DrawLine(peny, 0, 0, 631, 0)
        g.DrawLine(peny, 631, 0, 631, 262)
        g.DrawLine(peny, 631, 262, 0, 262)
        g.DrawLine(peny, 0, 262, 0, 0)
        Pic_補正後時刻歴軸値.Refresh()

        If (dcnt.wsns > 1) Then
            If (dwav_AS.dat.Length <> 1) Then
                dt_max = 0
                dt_flag = 0
                For i_ext = 0 To dcnt.wsns - 1
                    If dt_max < Math.Abs(dwav_AS.dat(i_ext)) Then
                        dt_max = Math.Abs(dwav_AS.dat(i_ext))
                    End If
                Next

                For i_ext = 0 To 10000 Step 100
                    If i_ext * 1.0 > dt_max Then
                        dt_flag = i_ext * 1.0
                        Exit For
                    End If
                Next i_ext

                If dt_max >= 2000 Then
                    For i_ext = 0 To 10000 Step 1000
                        If i_ext * 1.0 > dt_max Then
                            dt_flag = i_ext * 1.0
                            Exit For
                        End If
                    Next i_ext
                End If

                wave_data2 = 0
                For i_ext = 0 To 3600 Step 10
                    If Int(dcnt.wsns * dwav_AS.tim) <= i_ext Then
                        wave_data2 = i_ext
                        Exit For
                    End If
                Next i_ext

                ' As in the raw axis painter, a zero axis length divides to infinity here and is
                ' caught by the check that follows.
                dxa = 542 / wave_data2
                dya = 91 / dt_flag
                xso = 53
                yso = 221

                If wave_data2 = 0 Then
                    GoTo Dialog14_Err1
                End If
                myFont = New Font("ＭＳ ゴシック", 9)
                Dim xstep As Integer = 10
                If wave_data2 > 100 Then
                    xstep = 20
                End If
                If wave_data2 > 200 Then
                    xstep = 30
                End If
                For i_ext = 0 To wave_data2 Step xstep
                    ix = CInt(xso + 8 + dxa * i_ext)
                    ix_mode = CInt(xso + 8 + dxa * i_ext)
                    iy = CInt(yso)
                    iy_mode = CInt(yso + 7)
                    g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
                    g.DrawString(Space(5 - Len(Format(i_ext, "###0"))) & i_ext.ToString, myFont, Brushes.Black, ix - 26, iy_mode + 2)
                Next i_ext

                g.DrawString("(秒)", myFont, Brushes.Black, 600, iy_mode + 14)

                Dim i_ext_mode As Integer
                If Int(dt_flag) <= 50 Then
                    i_ext_mode = 25
                ElseIf Int(dt_flag) <= 100 Then
                    i_ext_mode = 50
                ElseIf Int(dt_flag) <= 200 Then
                    i_ext_mode = 100
                ElseIf Int(dt_flag) <= 400 Then
                    i_ext_mode = 100
                ElseIf Int(dt_flag) >= 2000 Then
                    i_ext_mode = 1000
                Else
                    i_ext_mode = 100
                End If
                Dim Text_s As String
                For i_ext = 0 To Int(dt_flag) Step i_ext_mode
                    ix = CInt(xso)
                    ix_mode = CInt(xso - 7)
                    iy = CInt(123 - dya * i_ext)
                    iy_mode = iy
                    g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
                    Text_s = Space(5 - Len(Format(i_ext, "####0"))) & i_ext.ToString
                    g.DrawString(Text_s, myFont, Brushes.Black, ix_mode - 34, iy_mode - 5)
                Next i_ext
                For i_ext = 0 To Int(-dt_flag) Step -i_ext_mode
                    ix = CInt(xso)
                    ix_mode = CInt(xso - 7)
                    iy = CInt(123 - dya * i_ext)
                    iy_mode = iy
                    g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
                    Text_s = Space(5 - Len(Format(i_ext, "####0"))) & i_ext.ToString
                    g.DrawString(Text_s, myFont, Brushes.Black, ix_mode - 34, iy_mode - 5)
                Next i_ext

                g.DrawString("(gal)", myFont, Brushes.Black, ix - 35, 13)

                g.DrawLine(peny, 53, 32, 53, 213)
                g.DrawLine(peny, 61, 221, 603, 221)
                Pic_補正後時刻歴軸値.Refresh()
Dialog14_Err1:
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the corrected acceleration dwav_AS in black at the same origin and scale rules as the
    ''' raw curves. It shows the peak, its time, and dwav_AS.title, which every caller sets to the
    ''' angle used.
    ''' </summary>
    Private Sub myPainting_補正後時刻歴(ByVal g As Graphics)   '波形描画
        Dim i_ext, i As Integer
        Dim dt_max As Integer
        Dim dt_flag As Double

        Dim peny As New Pen(Color.Black)
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim ixx, ixx_mode, iyy, iyy_mode As Integer
        Dim dxa, dya, xso, yso, A_max As Double
        Dim wave_data2 As Long
        g.Clear(Color.White)
        Pic_補正後時刻歴.Refresh()

        If (dcnt.wsns > 1) Then
            If (dwav_AS.dat.Length <> 1) Then
                dt_max = 0
                dt_flag = 0
                For i_ext = 0 To dcnt.wsns - 1
                    If dt_max < Math.Abs(dwav_AS.dat(i_ext)) Then
                        dt_max = Math.Abs(dwav_AS.dat(i_ext))
                    End If
                Next
                A_max = 1.0

                For i_ext = 0 To 10000 Step 100
                    If i_ext * 1.0 > dt_max Then
                        dt_flag = i_ext * 1.0
                        Exit For
                    End If
                Next i_ext
                If dt_max >= 2000 Then
                    For i_ext = 0 To 10000 Step 1000
                        If i_ext * 1.0 > dt_max Then
                            dt_flag = i_ext * 1.0
                            Exit For
                        End If
                    Next i_ext
                End If

                wave_data2 = 0
                For i_ext = 0 To 3600 Step 10
                    If Int(dcnt.wsns * dwav_AS.tim) <= i_ext Then
                        wave_data2 = i_ext
                        Exit For
                    End If
                Next i_ext

                If wave_data2 <> 0 Then
                    ' The title label is switched back to the corrected-acceleration caption,
                    ' because the PSI sweep's velocity painter sets it to another caption.
                    Lbl_title2.Text = "角度補正波"
                    dxa = 542 / wave_data2
                    dya = 91 / dt_flag
                    xso = 5
                    yso = 96
                    peny.Color = Color.Black
                    For i_ext = 0 To dcnt.wsns - 2
                        ixx = CInt(xso + dxa * (i_ext * dwav_AS.tim))
                        ixx_mode = CInt(xso + dxa * ((i_ext + 1) * dwav_AS.tim))
                        iyy = CInt(yso - dya * dwav_AS.dat(i_ext) * A_max)
                        iyy_mode = CInt(yso - dya * dwav_AS.dat(i_ext + 1) * A_max)
                        g.DrawLine(peny, ixx, iyy, ixx_mode, iyy_mode)
                    Next i_ext
                    '最大値の表示
                    g.DrawString("最大加速度 " & Format(dwav_AS.max_wav, "####0.000") & "gal", myFont, Brushes.Black, 400, 10)
                    g.DrawString("      時間 " & Format(dwav_AS.max_tim, "") & "sec", myFont, Brushes.Black, 400, 24)
                    ' The angle text is dwav_AS.title, set by the correction buttons with CStr of
                    ' the angle in degrees.
                    g.DrawString("  補正角度 " & dwav_AS.title & "度", myFont, Brushes.Red, 400, 38)
                    Pic_補正後時刻歴.Refresh()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the NS loader for the EW file. It shares the same registry value, the 32768 limit
    ''' and the token parser. Here the new EW data wins a mismatch and the NS component is cleared.
    ''' It also overwrites dcnt.wsns, the count the painters and the correction loops use.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_006.Click
        'EW波の読込
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        On Error GoTo Dialog14_Err3
        Dim i_len As Integer
        Dim j As Long
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = vbNullString Then
            Wave_path = DYN_PATH & "\WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")
            i_len = Len(Wave_path)
            For j = 0 To i_len - 1
                If "\" = Mid(Wave_path, i_len - j, 1) Then Exit For
            Next
            Wave_path = Microsoft.VisualBasic.Left(Wave_path, i_len - j)
        End If
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        OpenFileDialog3.Filter =
            "すべてのファイル (*.*)|*.*"
        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Wave_path = OpenFileDialog3.FileName

        On Error GoTo 0
        Dim r As StreamReader
        Dim fileName As String
        fileName = OpenFileDialog3.FileName
        On Error GoTo err110
        Dim SelectafterFileName As String
        i_len = Len(fileName)
        For j = 0 To i_len - 1
            If "\" = Mid(fileName, i_len - j, 1) Then Exit For
        Next
        SelectafterFileName = Microsoft.VisualBasic.Right(fileName, j)
        dwav.title = SelectafterFileName
        Dim A_max As Double
        Dim i_flag As Integer
        Dim s As String
        Dim sArr() As String

        Lbl_title_ew.Text = ""
        r = My.Computer.FileSystem.OpenTextFileReader(fileName, System.Text.Encoding.GetEncoding("shift_jis"))
        A_max = 0
        i_flag = 0
        While Not r.EndOfStream
            s = r.ReadLine()
            sArr = s.Trim(" "c).Replace(Microsoft.VisualBasic.ControlChars.Tab, ",").Replace(" ", ",").Split(",")
            For j = 0 To sArr.Count - 1
                If sArr(j).Equals("") Then Continue For
                '件数読込
                If i_flag = 0 Then
                    ' The EW header count replaces the shared dcnt.wsns, so after loading both
                    ' files it holds the count of whichever file was read last.
                    dcnt.wsns = CLng(Val(sArr(j)))
                    If dcnt.wsns > 32768 Then
                        GoTo Dialog14_Err500
                    End If
                    ReDim dwav_EW.dat(0 To dcnt.wsns)
                    '間隔読込
                ElseIf i_flag = 1 Then
                    dwav_EW.tim = Val(sArr(j))
                    '波形読込
                Else
                    dwav_EW.dat(i_flag - 2) = Val(sArr(j))
                    If A_max < Math.Abs(dwav_EW.dat(i_flag - 2)) Then
                        A_max = Math.Abs(dwav_EW.dat(i_flag - 2))
                        dwav_EW.max_tim = dwav_EW.tim * (i_flag - 2 + 1)
                        dwav_EW.max_wav = dwav_EW.dat(i_flag - 2)
                    End If
                End If
                i_flag = i_flag + 1
                If i_flag = dcnt.wsns + 2 Then
                    GoTo Dialog14_Err2
                End If
            Next
        End While
Dialog14_Err2:
        r.Close()

        ' The EW file just read takes precedence: a different interval clears the NS component, as
        ' announced in the message.
        If dwav_NS.tim > 0 And dwav_EW.tim > 0 Then
            If (dwav_NS.tim <> dwav_EW.tim) Then
                MsgBox("2成分の波形間隔が異なります。NS波を初期化しました。", MsgBoxStyle.Exclamation, "注意")
                dwav_NS.tim = 0
                dwav_NS.max_tim = 0
                dwav_NS.max = 0
                dwav_NS.max_wav = 0
                dwav_NS.title = ""
                lbl_title_ns.Text = ""
                ReDim dwav_NS.dat(0)
            End If
        End If
        ' With equal intervals but different sample counts, NS is cleared as well, keeping the two
        ' arrays the same length for the correction loops.
        If dwav_NS.dat.Length > 1 And dwav_EW.dat.Length > 1 Then
            If (dwav_NS.dat.Length <> dwav_EW.dat.Length) Then
                MsgBox("2成分の波形時間が異なります。NS波を初期化しました。", MsgBoxStyle.Exclamation, "注意")
                dwav_NS.tim = 0
                dwav_NS.max_tim = 0
                dwav_NS.max = 0
                dwav_NS.max_wav = 0
                dwav_NS.title = ""
                lbl_title_ns.Text = ""
                ReDim dwav_NS.dat(0)
            End If
        End If
        SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        If Dir("WAVE_EDIT.PDR") <> "" Then Kill("WAVE_EDIT.PDR")

        Lbl_title_ew.Text = "EW:" & SelectafterFileName
        ' wave2.Text carries the EW file name into the reports.
        wave2.Text = SelectafterFileName

        Dim myGraphics As System.Drawing.Graphics
        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(myGraphics)
        myGraphics.Dispose()

        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(myGraphics)
        myGraphics.Dispose()

        myGraphics = System.Drawing.Graphics.FromImage(Pic_EW.Image)
        myPainting_EW(myGraphics)
        myGraphics.Dispose()
        ' Clears the previous correction result so the corrected plots blank out and Save As
        ' refuses until a new correction runs.
        ReDim dwav_AS.dat(0)
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(myGraphics)
        myGraphics.Dispose()
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(myGraphics)
        myGraphics.Dispose()
        ' As in the NS loader, a near-zero interval or an empty count is rejected after the
        ' redraw, and the EW peak data is reset.
        If (dwav_EW.tim < 0.001) Or (dcnt.wsns < 1) Then
            GoTo err110
        End If
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
err110:
        If r IsNot Nothing Then r.Close()
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.wsns = 0
        dwav_EW.max_tim = 0
        dwav_EW.max = 0
        dwav_EW.max_wav = 0
        dwav_EW.title = ""
        Lbl_title_ew.Text = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
Dialog14_Err500:
        r.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt.wsns = 0
        dwav_EW.max_tim = 0
        dwav_EW.max = 0
        dwav_EW.max_wav = 0
        dwav_EW.title = ""
        Lbl_title_ew.Text = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
Dialog14_Err3:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    ''' <summary>
    ''' Finds the direction of the largest horizontal vector and projects both components onto it.
    ''' It then redraws, saves three BMP snapshots, and writes the report, a polar plot file
    ''' WAVE_360.PZK, and acc_list.txt with the peak projection for each whole degree 0–179.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_005.Click
        '加速度最大値補正
        Dim T(180) As Double
        Dim A_max(180) As Double
        Dim A_min(180) As Double
        Dim wave_data1, i As Long
        Dim wave_data2, idx As Integer
        Dim xx As Double
        Dim xmax, xmin, AypsiMax As Double
        Dim psiMax, END_time As Double
        Dim cnt, j As Integer 'カウント値

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' When Protect.SP_MODE is −1 the function stops with a notice.
        If Protect.SP_MODE = -1 Then
            MsgBox("評価版モードでは本機能は動作しません。" & vbCrLf & "モードを変更するには、『ヘルプ』－『バージョン情報』－『ユーザー登録』で設定を行ってください。", vbInformation, "評価版")
            Exit Sub
        End If
        wave_mode = 0
        ' The loops below run over the larger of dcnt.wsns and dcnt.wsew. Both component arrays
        ' are indexed with it, so the two components must have matching lengths.
        If dcnt.wsns > dcnt.wsew Then
            wave_data1 = dcnt.wsns
        Else
            wave_data1 = dcnt.wsew
        End If

        If wave_data1 = 0 Then
            GoTo Dialog14_Err9
        End If
        '処理状況表示
        PrgBar_04.Maximum = Int(wave_data1 / 100) + 1
        PrgBar_04.Minimum = 0
        PrgBar_04.Step = 1
        PrgBar_04.Style = ProgressBarStyle.Continuous
        PrgBar_04.Value = 0
        btn_sw(False)
        Tab_wave.Visible = True
        Lbl_wave.Text = "最大値角度補正"
        Tab_wave.Refresh()

        ' Both intervals must be set and equal. If only one component is loaded, the missing side
        ' is reported. If neither is loaded, the handler ends without a message.
        If dwav_NS.tim > 0 And dwav_EW.tim > 0 Then
            If (dwav_NS.tim <> dwav_EW.tim) Then
                MsgBox("2成分の波形間隔が異なります。", MsgBoxStyle.Exclamation, "エラー")
                btn_sw(True)
                Tab_wave.Visible = False
                Exit Sub
            End If
        Else
            If (dwav_NS.tim > 0) Then
                MsgBox("EW成分の波形が準備できていません。", MsgBoxStyle.Exclamation, "エラー")
            End If
            If (dwav_EW.tim > 0) Then
                MsgBox("NS成分の波形が準備てきていません。", MsgBoxStyle.Exclamation, "エラー")
            End If
            btn_sw(True)
            Tab_wave.Visible = False
            GoTo Dialog14_Err9
        End If
        '最大値の計算
        cnt = 0
        j = 0
        ' Every 101st sample advances the progress bar by one step and resets the counter.
        For i = 0 To wave_data1 - 1
            cnt = cnt + 1
            If cnt > 100 Then
                j = j + 1
                PrgBar_04.Value = j + 1
                PrgBar_04.Value = j
                PrgBar_04.Refresh()
                cnt = 0
            End If
            'wave_data2:補正角
            idx = 0
            ' Sweeps 72 directions, 0° to 355° in 5° steps, projecting each sample as NS·cos ψ +
            ' EW·sin ψ. At 0° this is NS itself and at 90° it is EW.
            For wave_data2 = 0 To 355 Step 5
                '5度間隔でグラフを作成
                T(idx) = dwav_NS.dat(i) * System.Math.Cos(wave_data2 / 180.0 * Math.PI) + dwav_EW.dat(i) * System.Math.Sin(wave_data2 / 180.0 * Math.PI)
                ' Both arrays start at 0. A_max keeps the signed value with the largest magnitude
                ' in each direction. A_min keeps the largest signed value, so it never drops below
                ' 0 and holds the peak on the positive side.
                If Math.Abs(T(idx)) > Math.Abs(A_max(idx)) Then A_max(idx) = T(idx)
                If T(idx) > A_min(idx) Then
                    A_min(idx) = T(idx)
                End If
                idx = idx + 1
            Next wave_data2

        Next i
        '最大値を求める
        PrgBar_04.Maximum = PrgBar_04.Maximum + 1
        PrgBar_04.Value = PrgBar_04.Maximum
        PrgBar_04.Maximum = PrgBar_04.Maximum - 1
        PrgBar_04.Value = PrgBar_04.Maximum - 1
        PrgBar_04.Refresh()
        idx = 0
        ' Picks the direction whose A_min entry has the largest magnitude. psiMax is assigned
        ' again below from the vector peak, and A_min is used later for the polar plot.
        For wave_data2 = 0 To 355 Step 5
            If Math.Abs(A_min(idx)) > Math.Abs(xmax) Then
                xmax = A_min(idx)
                psiMax = wave_data2
            End If
            idx = idx + 1
        Next wave_data2
        btn_sw(True)
        '
        xmax = 0
        ' Finds the sample with the longest horizontal vector, √(NS² + EW²). That sample's angle
        ' is taken from funAtn2 and scaled by 180/π to degrees.
        For i = 0 To wave_data1 - 1
            xx = Math.Sqrt(dwav_NS.dat(i) * dwav_NS.dat(i) + dwav_EW.dat(i) * dwav_EW.dat(i))
            If (xmax < xx) Then
                xmax = xx
                AypsiMax = funAtn2(dwav_NS.dat(i), dwav_EW.dat(i)) * 180.0 / Math.PI
            End If
        Next
        ' Negative angles are wrapped into 0–360, e.g. −30° becomes 330°.
        If AypsiMax < 0 Then
            AypsiMax = 360.0 + AypsiMax
        End If
        '四捨五入
        psiMax = funMarume2(AypsiMax, 1, 0, 0)

        '最大方向を用いて計算処理
        ReDim dwav_AS.dat(wave_data1)
        xmax = 0
        dwav_AS.tim = dwav_EW.tim
        dwav_AS.max_sw = 0
        dwav_AS.title = CStr(psiMax)
        For i = 0 To wave_data1 - 1
            dwav_AS.dat(i) = dwav_NS.dat(i) * System.Math.Cos(psiMax / 180.0 * Math.PI) + dwav_EW.dat(i) * System.Math.Sin(psiMax / 180.0 * Math.PI)
            If xmax < Math.Abs(dwav_AS.dat(i)) Then
                xmax = Math.Abs(dwav_AS.dat(i))
                dwav_AS.max_tim = dwav_AS.tim * (i + 1)
                dwav_AS.max_wav = dwav_AS.dat(i)
            End If
        Next i
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim myGraphics As Graphics

        ' The corrected curve and its axis frame are redrawn before the snapshots, so the BMPs
        ' saved below show the new result.
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(myGraphics)
        myGraphics.Dispose()
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(myGraphics)
        myGraphics.Dispose()
        '補正前の波形
        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        ' Pasting the curve bitmap at (56, 27) moves its origin (5, 96) onto the frame's origin
        ' (61, 123). The EW paste below goes onto the same frame after the NS snapshot is saved,
        ' so the second BMP shows both curves over one frame.
        myGraphics.DrawImage(Pic_NS.Image, New Point(56, 27))
        myGraphics.Dispose()
        Pic_加速度時刻歴軸値.Refresh()
        ' Saved under a relative name, so it is written into DYN_PATH, the current directory set
        ' above.
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形1.BMP", System.Drawing.Imaging.ImageFormat.Bmp)

        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_EW.Image, New Point(56, 27))
        myGraphics.Dispose()
        Pic_加速度時刻歴軸値.Refresh()
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形2.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        '補正後
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_補正後時刻歴.Image, New Point(56, 27))
        Pic_補正後時刻歴軸値.Refresh()
        Pic_補正後時刻歴軸値.Image.Save("補正後の波形.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        myGraphics.Dispose()

        Dim myWriter As System.IO.StreamWriter
        ' The report that Print hands to the viewer. It holds a title line, a line of values built
        ' from dinf through Module1.moji, and alternating layout-reference lines and text lines
        ' naming both input files, the angle and the corrected peak.
        myWriter = My.Computer.FileSystem.OpenTextFileWriter("WAVE_EDIT.PDR", False, System.Text.Encoding.GetEncoding("shift_jis"))
        myWriter.WriteLine("地震波形の編集")
        Dim moji As String
        moji = Module1.moji(4, Format(dinf.dt(0), ""))
        moji = moji & Module1.moji(4, Format(dinf.dt(1), ""))
        moji = moji & Module1.moji(4, Format(dinf.dt(2), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(0), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(1), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(2), ""))
        moji = moji & Space(8) & dinf.df
        myWriter.WriteLine(moji)
        myWriter.WriteLine("$N0 地震波形の編集")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0   地震波形の編集")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0   【水平成分波（NS-EW）を合成して最大となる方向の波形を抽出します】")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    NS成分波：" & wave1.Text)
        myWriter.WriteLine("$0                  WAVE_PRN1.PZK")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    EW成分波：" & wave2.Text)
        myWriter.WriteLine("$0                  WAVE_PRN2.PZK")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    N軸角度補正：" & CStr(Format(psiMax, "")) & "度")
        myWriter.WriteLine("$0                  WAVE_360.PZK")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    補正後の地震波形：最大加速度 " & CStr(Format(xmax, "0.000")) & "gal")
        myWriter.WriteLine("$0                  WAVE_PRN3.PZK")
        myWriter.Close()

        ' Writes the polar chart of peak projection against direction as drawing records: a frame,
        ' N/S/E/W labels, two circles with their scale labels, and a 72-point polyline.
        myWriter = My.Computer.FileSystem.OpenTextFileWriter("WAVE_360.PZK", False, System.Text.Encoding.GetEncoding("shift_jis"))
        myWriter.WriteLine("WAVE_360.PZK")
        myWriter.WriteLine("46,16")
        myWriter.WriteLine("Q   50    0 1550 1500 0 1")
        myWriter.WriteLine("L  150  750 1450  750 0 1")
        myWriter.WriteLine("L  800  100  800 1400 0 1")
        myWriter.WriteLine("K  780  100   80   80    0 1")
        myWriter.WriteLine("N")
        myWriter.WriteLine("K  780 1500   80   80    0 1")
        myWriter.WriteLine("S")
        myWriter.WriteLine("K 1480  800   80   80    0 1")
        myWriter.WriteLine("E")
        myWriter.WriteLine("K   80  800   80   80    0 1")
        myWriter.WriteLine("W")
        ' The chart's full radius stands for the first multiple of 100 above the corrected peak. A
        ' peak of 345.6 gives 400 and the half circle is labelled 200. Above 5000 nothing matches
        ' and END_time stays 0.
        For i = 0 To 5000 Step 100
            If i * 1.0 > xmax Then
                END_time = i * 1.0
                Exit For
            End If
        Next i
        ' Both circles are centred at (800, 750), with radii of 650 for END_time and 325 for half
        ' of it.
        myWriter.WriteLine("A  800  750  650 3 0x888888")
        myWriter.WriteLine("A  800  750  325 3 0x888888")
        myWriter.WriteLine("K 1260  380   60   60    0 1")
        myWriter.WriteLine(CStr(Format(END_time, "")))
        myWriter.WriteLine("K 1030  590   60   60    0 1")
        myWriter.WriteLine(CStr(Format(END_time * 0.5, "0")))

        Dim cal_x As Double
        Dim cvt_x, cvt_y As Double
        idx = 0
        ' The polyline header precedes exactly 72 points, one for each 5° direction below,
        ' matching the sweep above.
        myWriter.WriteLine("D 72 0 5 0xFF0000 0 0 1")
        For wave_data2 = 0 To 355 Step 5
            cal_x = 0.0
            ' The point's distance is 650 × |A_min| / END_time. A positive peak of 200 with
            ' END_time 400 gives 325, on the inner circle. A zero A_min divides to infinity and
            ' gives 0.
            funCal_cvt(650 / (END_time / Math.Abs(A_min(idx))), cal_x, 0.0, 0.0, _
                System.Math.Cos(wave_data2 / 180.0 * Math.PI), _
                System.Math.Sin(wave_data2 / 180.0 * Math.PI), _
                1.0, 0.0, 0.0, cvt_y, cvt_x)
            ' The funCal_cvt result is shifted to the chart centre (800, 750), and y is subtracted
            ' because the chart's y grows downward.
            cvt_x = cvt_x + 800
            cvt_y = 750 - cvt_y
            myWriter.WriteLine(CStr(Format(cvt_x, "0") & " " & Format(cvt_y, "0")))
            idx = idx + 1
        Next wave_data2
        myWriter.Close()

        ' acc_list.txt gets 180 lines "degree,peak", where the peak is the absolute value of the
        ' largest-magnitude projection at each whole degree 0–179, e.g. "45,123.456".
        ' Button1_Click_1 opens it while wave_mode is 0.
        myWriter = My.Computer.FileSystem.OpenTextFileWriter("acc_list.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
        For wave_data2 = 0 To 179 Step 1
            xmin = 0.0
            xx = 0.0
            For i = 0 To wave_data1 - 1
                xx = dwav_NS.dat(i) * Math.Cos(wave_data2 / 180.0 * Math.PI) + dwav_EW.dat(i) * Math.Sin(wave_data2 / 180.0 * Math.PI)
                If Math.Abs(xx) > Math.Abs(xmin) Then xmin = xx
            Next i
            myWriter.WriteLine(Format(wave_data2, "0") & "," & Format(Math.Abs(xmin), "0.000"))
        Next
        myWriter.Close()
        Tab_wave.Visible = False
        '
        If Dir(DYN_PATH & "\補正最大値.csv") <> "" Then Kill(DYN_PATH & "\補正最大値.csv")
        If Dir(DYN_PATH & "\角度補正.csv") <> "" Then Kill(DYN_PATH & "\角度補正.csv")
        '
Dialog14_Err9:
    End Sub

    ''' <summary>
    ''' Projects both components onto the angle typed in txt_rad, then redraws, saves the BMP
    ''' snapshots and writes the report. It performs no sweep and writes no polar chart or list
    ''' file.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_004.Click
        '角度補正
        Dim T(72) As Double
        Dim A_max(72) As Double
        Dim A_min(72) As Double
        Dim wave_data1, i As Long
        Dim psi As Double
        Dim xmax As Double

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        If Protect.SP_MODE = -1 Then
            MsgBox("評価版モードでは本機能は動作しません。" & vbCrLf & "モードを変更するには、『ヘルプ』－『バージョン情報』－『ユーザー登録』で設定を行ってください。", vbInformation, "評価版")
            Exit Sub
        End If
        wave_mode = 0
        ' Val reads a leading number, so "45" gives 45° and non-numeric text gives 0°, which
        ' reproduces the NS component.
        psi = Val(txt_rad.Text)  '角度補正
        If dcnt.wsns > dcnt.wsew Then
            wave_data1 = dcnt.wsns
        Else
            wave_data1 = dcnt.wsew
        End If
        If wave_data1 = 0 Then
            GoTo Dialog14_Err9
        End If
        ' The same component checks as the maximum-value correction, but with no progress panel to
        ' hide on failure.
        If dwav_NS.tim > 0 And dwav_EW.tim > 0 Then
            If (dwav_NS.tim <> dwav_EW.tim) Then
                MsgBox("2成分の波形間隔が異なります。", MsgBoxStyle.Exclamation, "エラー")
                Exit Sub
            End If
        Else
            If (dwav_NS.tim > 0) Then
                MsgBox("EW成分の波形が準備できていません。", MsgBoxStyle.Exclamation, "エラー")
            End If
            If (dwav_EW.tim > 0) Then
                MsgBox("NS成分の波形が準備てきていません。", MsgBoxStyle.Exclamation, "エラー")
            End If
            GoTo Dialog14_Err9
        End If

        ' dwav_AS gets wave_data1+1 elements, enough for the painters, which read indexes 0 to
        ' wsns−1.
        ReDim dwav_AS.dat(wave_data1)
        xmax = 0
        dwav_AS.tim = dwav_EW.tim
        dwav_AS.max_sw = 0
        dwav_AS.title = CStr(psi)
        For i = 0 To wave_data1 - 1
            dwav_AS.dat(i) = dwav_NS.dat(i) * System.Math.Cos(psi / 180.0 * Math.PI) + dwav_EW.dat(i) * System.Math.Sin(psi / 180.0 * Math.PI)
            If xmax < Math.Abs(dwav_AS.dat(i)) Then
                xmax = Math.Abs(dwav_AS.dat(i))
                dwav_AS.max_tim = dwav_AS.tim * (i + 1)
                dwav_AS.max_wav = dwav_AS.dat(i)
            End If
        Next i
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim myGraphics As Graphics

        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(myGraphics)
        myGraphics.Dispose()
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(myGraphics)
        myGraphics.Dispose()
        '補正前の波形
        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_NS.Image, New Point(56, 27))
        myGraphics.Dispose()
        Pic_加速度時刻歴軸値.Refresh()
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形1.BMP", System.Drawing.Imaging.ImageFormat.Bmp)

        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_EW.Image, New Point(56, 27))
        myGraphics.Dispose()
        Pic_加速度時刻歴軸値.Refresh()
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形2.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        '補正後
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_補正後時刻歴.Image, New Point(56, 27))
        Pic_補正後時刻歴軸値.Refresh()
        Pic_補正後時刻歴軸値.Image.Save("補正後の波形.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        myGraphics.Dispose()
        Dim myWriter_txt As System.IO.StreamWriter
        '
        myWriter_txt = My.Computer.FileSystem.OpenTextFileWriter("WAVE_EDIT.PDR", False, System.Text.Encoding.GetEncoding("shift_jis"))
        myWriter_txt.WriteLine("地震波形の編集")
        Dim moji As String
        moji = Module1.moji(4, Format(dinf.dt(0), ""))
        moji = moji & Module1.moji(4, Format(dinf.dt(1), ""))
        moji = moji & Module1.moji(4, Format(dinf.dt(2), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(0), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(1), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(2), ""))
        moji = moji & Space(8) & dinf.df
        myWriter_txt.WriteLine(moji)
        myWriter_txt.WriteLine("$N0 地震波形の編集")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("0   地震波形の編集")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("0   【水平成分波（NS-EW）を合成して任意方向の波形を抽出します】")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("0    NS成分波：" & wave1.Text)
        myWriter_txt.WriteLine("$0                  WAVE_PRN1.PZK")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("0    EW成分波：" & wave2.Text)
        myWriter_txt.WriteLine("$0                  WAVE_PRN2.PZK")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("0    N軸角度補正：" & CStr(Format(psi, "")) & "度")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("$0  V2_GYO01.PFM")
        myWriter_txt.WriteLine("0    補正後の地震波形：最大加速度 " & CStr(Format(xmax, "0.000")) & "gal")
        myWriter_txt.WriteLine("$0                  WAVE_PRN3.PZK")
        myWriter_txt.Close()
Dialog14_Err9:
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_001.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_sw(ByVal sw As Boolean)
        Btn_002.Enabled = sw
        Btn_003.Enabled = sw
        Btn_004.Enabled = sw
        Btn_005.Enabled = sw
        Btn_006.Enabled = sw
        Btn_007.Enabled = sw
        Button1.Enabled = sw
    End Sub

    ''' <summary>
    ''' Sweeps 0°–179°, running psi.exe on each projection and keeping the angle with the largest
    ''' PSI value. It then loads the velocity history computed at that angle, shows it, recomputes
    ''' the acceleration projection at the same angle, and writes the report and psi_list.txt.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_003.Click
        'For PSI Max
        Dim T(72) As Double
        Dim A_max(72) As Double
        Dim A_min(72) As Double
        Dim wave_data1, i As Long
        Dim wave_data2 As Integer
        Dim psi As Double
        Dim xx As Double
        Dim xmax As Double
        Dim ymax As Double
        Dim ymin As Double
        Dim psiMax As Integer
        Dim moji As String
        Dim myWriter As System.IO.StreamWriter
        Dim myReader As System.IO.StreamReader

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        If Protect.SP_MODE = -1 Then
            MsgBox("評価版モードでは本機能は動作しません。" & vbCrLf & "モードを変更するには、『ヘルプ』－『バージョン情報』－『ユーザー登録』で設定を行ってください。", vbInformation, "評価版")
            Exit Sub
        End If
        ' Makes the list button open psi_list.txt, which this run writes at its end.
        wave_mode = 1

        If dcnt.wsns > dcnt.wsew Then
            wave_data1 = dcnt.wsns
        Else
            wave_data1 = dcnt.wsew
        End If
        If wave_data1 = 0 Then
            GoTo Dialog14_Err9_end
        End If

        If dwav_NS.tim > 0 And dwav_EW.tim > 0 Then
            If (dwav_NS.tim <> dwav_EW.tim) Then
                MsgBox("2成分の波形間隔が異なります。", MsgBoxStyle.Exclamation, "エラー")
                Exit Sub
            End If
        Else
            If (dwav_NS.tim > 0) Then
                MsgBox("EW成分の波形が準備できていません。", MsgBoxStyle.Exclamation, "エラー")
            End If
            If (dwav_EW.tim > 0) Then
                MsgBox("NS成分の波形が準備てきていません。", MsgBoxStyle.Exclamation, "エラー")
            End If
            GoTo Dialog14_Err9_end
        End If

        ReDim dwav_AS.dat(wave_data1)
        xmax = 0
        ymax = 0
        ymin = 1000000
        dwav_AS.tim = dwav_EW.tim
        dwav_AS.max_sw = 0
        ' psi is still 0 here, so the title is "0" until the final projection sets it to the
        ' chosen angle.
        dwav_AS.title = CStr(psi)
        '進捗バー(ver1.9)
        PrgBar_04.Maximum = 180
        PrgBar_04.Minimum = 0
        PrgBar_04.Step = 1
        PrgBar_04.Style = ProgressBarStyle.Continuous
        PrgBar_04.Value = 0
        btn_sw(False)
        Tab_wave.Visible = True
        Lbl_wave.Text = "速度のPSI値が最大となる角度補正"
        Tab_wave.Refresh()

        Dim myPr As New ProcessStartInfo
        Dim myPro As Process
        Dim PsiMaxDeg(180) As Double
        ' Each pass projects at a whole degree, writes the projection to psi_acc.txt in the Save
        ' As layout, runs psi.exe, and reads its first output line as the PSI value for that
        ' angle.
        For wave_data2 = 0 To 179 Step 1
            psi = wave_data2
            For i = 0 To wave_data1 - 1
                dwav_AS.dat(i) = dwav_NS.dat(i) * System.Math.Cos(psi / 180.0 * Math.PI) + dwav_EW.dat(i) * System.Math.Sin(psi / 180.0 * Math.PI)
                If xmax < Math.Abs(dwav_AS.dat(i)) Then
                    xmax = Math.Abs(dwav_AS.dat(i))
                    dwav_AS.max_tim = dwav_AS.tim * (i + 1)
                    dwav_AS.max_wav = dwav_AS.dat(i)
                End If
            Next i

            ' moji is preset to the failure message shown at Dialog14_Err9 if the guard below
            ' jumps there. It is overwritten later by the value read from psi.out.
            moji = "速度PSIを算出できません。"
            myWriter = My.Computer.FileSystem.OpenTextFileWriter("psi_acc.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
            myWriter.WriteLine(Format(wave_data1, "") & "," & Format(dwav_NS.tim, ""))
            For i = 0 To wave_data1 - 1
                myWriter.WriteLine(Format(dwav_AS.dat(i), "#######0.00000000"))
            Next i
            myWriter.Close()
            ' A near-zero interval or an empty count stops the sweep before psi.exe runs and shows
            ' the preset message.
            If dwav_NS.tim < 0.0001 OrElse dcnt.wsns < 1 Then
                GoTo Dialog14_Err9
            End If
            ' psi.exe is started from the current directory DYN_PATH, with its window hidden. It
            ' is polled in 10 ms slices like the print viewer.
            myPr.FileName = "psi.exe"
            myPr.WindowStyle = ProcessWindowStyle.Hidden
            myPro = Process.Start(myPr)
            Do While Not myPro.HasExited
                myPro.WaitForExit(10)
            Loop
            Dim ret_Code As Integer
            ret_Code = myPro.ExitCode
            myPro.Close()
            myPro.Dispose()

            ' A non-zero exit code ends the whole sweep, re-enables the buttons and hides the
            ' progress panel.
            If ret_Code <> 0 Then
                Me.Enabled = True
                Me.Activate()
                MsgBox("速度のPSI値の計算にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
                btn_sw(True)
                Tab_wave.Visible = False
                Exit Sub
            End If
            ' The first line of psi.out is read with Val, so a non-numeric line counts as 0.
            myReader = My.Computer.FileSystem.OpenTextFileReader("psi.out", System.Text.Encoding.GetEncoding("shift_jis"))
            moji = myReader.ReadLine
            xx = Val(moji)
            myReader.Close()
            PsiMaxDeg(wave_data2) = xx
            ' The strict > keeps the earliest angle when several share the largest value. ymin
            ' starts at 1000000 so the first angle always sets it, and the message later shows the
            ' range from ymin to ymax.
            If xx > ymax Then
                ymax = xx
                psiMax = wave_data2
            End If
            If xx < ymin Then
                ymin = xx
            End If
            '進捗バー(ver1.9)
            PrgBar_04.Value = wave_data2 + 1
            PrgBar_04.Value = wave_data2
            PrgBar_04.Refresh()

        Next wave_data2
        btn_sw(True)
        Tab_wave.Visible = False
        '最大方向を用いて計算処理
        ReDim dwav_AS.dat(wave_data1)
        xmax = 0
        dwav_AS.tim = dwav_EW.tim
        dwav_AS.max_sw = 0
        dwav_AS.title = CStr(psiMax)
        psi = psiMax
        For i = 0 To wave_data1 - 1
            dwav_AS.dat(i) = dwav_NS.dat(i) * System.Math.Cos(psi / 180.0 * Math.PI) + dwav_EW.dat(i) * System.Math.Sin(psi / 180.0 * Math.PI)
            If xmax < Math.Abs(dwav_AS.dat(i)) Then
                xmax = Math.Abs(dwav_AS.dat(i))
                dwav_AS.max_tim = dwav_AS.tim * (i + 1)
                dwav_AS.max_wav = dwav_AS.dat(i)
            End If
        Next i

        moji = "速度PSIを算出できません。"
        myWriter = My.Computer.FileSystem.OpenTextFileWriter("psi_acc.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
        myWriter.WriteLine(Format(wave_data1, "") & "," & Format(dwav_NS.tim, ""))
        For i = 0 To wave_data1 - 1
            myWriter.WriteLine(Format(dwav_AS.dat(i), "#######0.00000000"))
        Next i
        myWriter.Close()
        If dwav_NS.tim < 0.0001 OrElse dcnt.wsns < 1 Then
            GoTo Dialog14_Err9
        End If
        myPr.FileName = "psi.exe"
        myPr.WindowStyle = ProcessWindowStyle.Hidden
        myPro = Process.Start(myPr)

        Do While Not myPro.HasExited
            myPro.WaitForExit(10)
        Loop
        Dim ret_Code2 As Integer
        ret_Code2 = myPro.ExitCode
        myPro.Close()
        myPro.Dispose()

        If ret_Code2 <> 0 Then
            Me.Enabled = True
            Me.Activate()
            MsgBox("速度のPSI値の計算にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
            btn_sw(True)
            Exit Sub
        End If
        ' dwav_AS is resized to dcnt.wsns+1 and filled from psi_vel.txt, one value per line for
        ' the first wsns lines. Its PSI value comes from psi.out and its interval from the NS
        ' component.
        ReDim dwav_AS.dat(dcnt.wsns)
        xmax = 0
        dwav_AS.tim = dwav_NS.tim
        dwav_AS.max_sw = 0
        dwav_AS.title = ""

        myReader = My.Computer.FileSystem.OpenTextFileReader("psi.out", System.Text.Encoding.GetEncoding("shift_jis"))
        moji = myReader.ReadLine
        dwav_AS.max = Val(moji)
        myReader.Close()
        myReader = My.Computer.FileSystem.OpenTextFileReader("psi_vel.txt", System.Text.Encoding.GetEncoding("shift_jis"))
        For i = 0 To dcnt.wsns - 1
            moji = myReader.ReadLine
            dwav_AS.dat(i) = Val(moji)
        Next
        myReader.Close()
        For i = 0 To dcnt.wsns - 1
            If xmax < Math.Abs(dwav_AS.dat(i)) Then
                xmax = Math.Abs(dwav_AS.dat(i))
                dwav_AS.max_tim = dwav_AS.tim * (i + 1)
                dwav_AS.max_wav = dwav_AS.dat(i)
            End If
        Next i

        Dim myGraphics As Graphics

        ' The velocity curve and its axis go into the corrected plot boxes first, and the composed
        ' image is saved as 補正後の波形1.BMP before the acceleration redraw replaces it.
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後速度時刻歴(myGraphics)
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後速度時刻歴軸値(myGraphics)
        '軸値の上に補正後時刻歴を描画する
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_補正後時刻歴.Image, New Point(56, 27))
        Pic_補正後時刻歴軸値.Refresh()
        Pic_補正後時刻歴軸値.Image.Save("補正後の波形1.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        ' Shows the PSI range over all 180 angles and the chosen angle before the acceleration
        ' plots are redrawn.
        MsgBox("速度のPSI値を計算しました。" & vbCrLf & Format(ymin, "0.0") & " ～ " & Format(ymax, "0.0") & " (最大方向:" & CStr(psiMax) & "度)" & vbCrLf & "続いて加速度時刻歴を描画します。", MsgBoxStyle.Information, "確認")

        '加速度時刻歴の描画
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' Overwrites the velocity samples in dwav_AS with the acceleration projection at psiMax,
        ' so from here the corrected plots, Save As and the report show acceleration.
        dwav_AS.tim = dwav_EW.tim
        xmax = 0
        dwav_AS.max_sw = 0
        dwav_AS.title = CStr(psiMax)
        psi = psiMax
        For i = 0 To wave_data1 - 1
            dwav_AS.dat(i) = dwav_NS.dat(i) * System.Math.Cos(psi / 180.0 * Math.PI) + dwav_EW.dat(i) * System.Math.Sin(psi / 180.0 * Math.PI)
            If xmax < Math.Abs(dwav_AS.dat(i)) Then
                xmax = Math.Abs(dwav_AS.dat(i))
                dwav_AS.max_tim = dwav_AS.tim * (i + 1)
                dwav_AS.max_wav = dwav_AS.dat(i)
            End If
        Next i
        '
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴.Image)
        myPainting_補正後時刻歴(myGraphics)
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myPainting_補正後時刻歴軸値(myGraphics)
        '補正前の波形
        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_NS.Image, New Point(56, 27))
        Pic_加速度時刻歴軸値.Refresh()
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形1.BMP", System.Drawing.Imaging.ImageFormat.Bmp)

        myGraphics = System.Drawing.Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_EW.Image, New Point(56, 27))
        Pic_加速度時刻歴軸値.Refresh()
        Pic_加速度時刻歴軸値.Image.Save("補正前の波形2.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        '補正後
        myGraphics = System.Drawing.Graphics.FromImage(Pic_補正後時刻歴軸値.Image)
        myGraphics.DrawImage(Pic_補正後時刻歴.Image, New Point(56, 27))
        Pic_補正後時刻歴軸値.Refresh()
        Pic_補正後時刻歴軸値.Image.Save("補正後の波形.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        myGraphics.Dispose()

        ' Same report layout as the other corrections, plus lines for the velocity history and the
        ' PSI value in dwav_AS.max, which still holds the value read from psi.out.
        myWriter = My.Computer.FileSystem.OpenTextFileWriter("WAVE_EDIT.PDR", False, System.Text.Encoding.GetEncoding("shift_jis"))
        myWriter.WriteLine("地震波形の編集")
        moji = Module1.moji(4, Format(dinf.dt(0), ""))
        moji = moji & Module1.moji(4, Format(dinf.dt(1), ""))
        moji = moji & Module1.moji(4, Format(dinf.dt(2), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(0), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(1), ""))
        moji = moji & Module1.moji(4, Format(dinf.tm(2), ""))
        moji = moji & Space(8) & dinf.df
        myWriter.WriteLine(moji)
        myWriter.WriteLine("$N0 地震波形の編集")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0   地震波形の編集")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("$0  V2_GYO01.PFM")

        myWriter.WriteLine("0   【水平成分波（NS-EW）を合成して任意方向の波形を抽出します】")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    NS成分波：" & wave1.Text)
        myWriter.WriteLine("$0                  WAVE_PRN1.PZK")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    EW成分波：" & wave2.Text)
        myWriter.WriteLine("$0                  WAVE_PRN2.PZK")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    速度のPSI値が最大となるN軸角度補正：" & CStr(Format(psiMax, "")) & "度")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    補正後の地震波形：最大加速度 " & CStr(Format(xmax, "0.000")) & "gal")
        myWriter.WriteLine("$0                  WAVE_PRN3.PZK")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0    速度時刻歴波形")
        myWriter.WriteLine("$0                  WAVE_PRN4.PZK")
        myWriter.WriteLine("$0  V2_GYO01.PFM")
        myWriter.WriteLine("0      速度のPSI値：" & CStr(Format(dwav_AS.max, "")) & "cm/s$U0.5$Z")
        myWriter.Close()

        ' Writes one "degree,value" line per sweep angle, with one decimal, e.g. "37,12.3".
        myWriter = My.Computer.FileSystem.OpenTextFileWriter("psi_list.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
        For i = 0 To 179
            myWriter.WriteLine(Format(i, "0") & "," & Format(PsiMaxDeg(i), "0.0"))
        Next
        myWriter.Close()
        Exit Sub

' Reached from the near-zero-interval guards. It shows the preset message, re-enables the form and
' buttons, and closes a writer left open.
Dialog14_Err9:
        Me.Enabled = True
        Me.Activate()

        MsgBox(moji, MsgBoxStyle.Exclamation, "エラー")
        btn_sw(True)
        Tab_wave.Visible = False
        If myWriter IsNot Nothing Then
            myWriter.Close()
        End If
' Reached when no samples are loaded or a component is missing. The handler ends here without
' reopening the form or buttons, which were not yet disabled at that point.
Dialog14_Err9_end:
    End Sub

    ''' <summary>
    ''' Axis frame for the velocity curve, using the same layout as the acceleration frames. The
    ''' range has a floor of 50 below a peak of 50 and of 25 below 25, there is no thousand-step
    ''' rounding, and the unit label is cm/s.
    ''' </summary>
    Private Sub myPainting_補正後速度時刻歴軸値(ByVal g As Graphics)   '軸値描画
        Dim i_ext, i As Integer
        Dim dt_max As Integer
        Dim dt_flag As Double
        Dim peny As New Pen(Color.Black)
        Dim myFont As Font
        Dim ix, iy, ix_mode, iy_mode As Integer
        Dim dxa, dya, xso, yso As Double
        Dim wave_data2 As Long
        g.Clear(Color.Gainsboro)
        g.DrawLine(peny, 0, 0, 631, 0)
        g.DrawLine(peny, 631, 0, 631, 262)
        g.DrawLine(peny, 631, 262, 0, 262)
        g.DrawLine(peny, 0, 262, 0, 0)
        Pic_補正後時刻歴軸値.Refresh()
        If (dcnt.wsns > 1) Then
            If (dwav_AS.dat.Length <> 1) Then
                dt_max = 0
                dt_flag = 0
                For i_ext = 0 To dcnt.wsns - 1
                    If dt_max < Math.Abs(dwav_AS.dat(i_ext)) Then dt_max = Math.Abs(dwav_AS.dat(i_ext))
                Next
                For i_ext = 0 To 10000 Step 100
                    If i_ext * 1.0 > dt_max Then
                        dt_flag = i_ext * 1.0
                        Exit For
                    End If
                Next i_ext
                ' Small velocities get a tighter range. A peak of 30 gives 100 from the loop above
                ' and then 50, and a peak of 10 ends at 25, which selects a tick step of 25.
                If dt_max < 50 Then
                    dt_flag = 50
                End If
                If dt_max < 25 Then
                    dt_flag = 25
                End If
                wave_data2 = 0
                For i_ext = 0 To 3600 Step 10
                    If Int(dcnt.wsns * dwav_AS.tim) <= i_ext Then
                        wave_data2 = i_ext
                        Exit For
                    End If
                Next i_ext
                dxa = 542 / wave_data2
                dya = 91 / dt_flag
                xso = 53
                yso = 221
                If wave_data2 = 0 Then
                    GoTo Dialog14_Err1
                End If
                myFont = New Font("ＭＳ ゴシック", 9)
                Dim xstep As Integer = 10
                If wave_data2 > 100 Then
                    xstep = 20
                End If
                If wave_data2 > 200 Then
                    xstep = 30
                End If
                For i_ext = 0 To wave_data2 Step xstep
                    ix = CInt(xso + 8 + dxa * i_ext)
                    ix_mode = CInt(xso + 8 + dxa * i_ext)
                    iy = CInt(yso)
                    iy_mode = CInt(yso + 7)
                    g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
                    g.DrawString(Space(5 - Len(Format(i_ext, "###0"))) & i_ext.ToString, myFont, Brushes.Black, ix - 26, iy_mode + 2)
                Next i_ext
                g.DrawString("(秒)", myFont, Brushes.Black, 600, iy_mode + 14)

                Dim i_ext_mode As Integer
                If Int(dt_flag) <= 50 Then
                    i_ext_mode = 25
                ElseIf Int(dt_flag) <= 100 Then
                    i_ext_mode = 50
                ElseIf Int(dt_flag) <= 200 Then
                    i_ext_mode = 100
                ElseIf Int(dt_flag) <= 400 Then
                    i_ext_mode = 100
                ElseIf Int(dt_flag) >= 2000 Then
                    i_ext_mode = 1000
                Else
                    i_ext_mode = 100
                End If
                Dim Text_s As String
                For i_ext = 0 To Int(dt_flag) Step i_ext_mode
                    ix = CInt(xso)
                    ix_mode = CInt(xso - 7)
                    iy = CInt(123 - dya * i_ext)
                    iy_mode = iy
                    g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
                    Text_s = Space(5 - Len(Format(i_ext, "####0"))) & i_ext.ToString
                    g.DrawString(Text_s, myFont, Brushes.Black, ix_mode - 34, iy_mode - 5)
                Next i_ext
                For i_ext = 0 To Int(-dt_flag) Step -i_ext_mode
                    ix = CInt(xso)
                    ix_mode = CInt(xso - 7)
                    iy = CInt(123 - dya * i_ext)
                    iy_mode = iy
                    g.DrawLine(peny, ix, iy, ix_mode, iy_mode)
                    Text_s = Space(5 - Len(Format(i_ext, "####0"))) & i_ext.ToString
                    g.DrawString(Text_s, myFont, Brushes.Black, ix_mode - 34, iy_mode - 5)
                Next i_ext
                g.DrawString("(cm/s)", myFont, Brushes.Black, ix - 35, 13)

                g.DrawLine(peny, 53, 32, 53, 213)
                g.DrawLine(peny, 61, 221, 603, 221)
                Pic_補正後時刻歴軸値.Refresh()
Dialog14_Err1:
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the velocity history from psi_vel.txt in black with the same range rules as its axis
    ''' painter, and shows the peak velocity, its time and the PSI value.
    ''' </summary>
    Private Sub myPainting_補正後速度時刻歴(ByVal g As Graphics)   '波形描画
        Dim i_ext, i As Integer
        Dim dt_max As Integer
        Dim dt_flag As Double

        Dim peny As New Pen(Color.Black)
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim ixx, ixx_mode, iyy, iyy_mode As Integer
        Dim dxa, dya, xso, yso, A_max As Double
        Dim wave_data2 As Long
        g.Clear(Color.White)
        Pic_補正後時刻歴.Refresh()

        If (dcnt.wsns > 1) Then
            If (dwav_AS.dat.Length <> 1) Then
                dt_max = 0
                dt_flag = 0
                For i_ext = 0 To dcnt.wsns - 1
                    If dt_max < Math.Abs(dwav_AS.dat(i_ext)) Then
                        dt_max = Math.Abs(dwav_AS.dat(i_ext))
                    End If
                Next
                A_max = 1.0
                For i_ext = 0 To 10000 Step 100
                    If i_ext * 1.0 > dt_max Then
                        dt_flag = i_ext * 1.0
                        Exit For
                    End If
                Next i_ext
                If dt_max < 50 Then
                    dt_flag = 50
                End If
                If dt_max < 25 Then
                    dt_flag = 25
                End If
                wave_data2 = 0
                For i_ext = 0 To 3600 Step 10
                    If Int(dcnt.wsns * dwav_AS.tim) <= i_ext Then
                        wave_data2 = i_ext
                        Exit For
                    End If
                Next i_ext

                If wave_data2 <> 0 Then
                    Lbl_title2.Text = "速度時刻歴"
                    dxa = 542 / wave_data2
                    dya = 91 / dt_flag
                    xso = 5
                    yso = 96
                    peny.Color = Color.Black
                    For i_ext = 0 To dcnt.wsns - 2
                        ixx = CInt(xso + dxa * (i_ext * dwav_AS.tim))
                        ixx_mode = CInt(xso + dxa * ((i_ext + 1) * dwav_AS.tim))
                        iyy = CInt(yso - dya * dwav_AS.dat(i_ext) * A_max)
                        iyy_mode = CInt(yso - dya * dwav_AS.dat(i_ext + 1) * A_max)
                        g.DrawLine(peny, ixx, iyy, ixx_mode, iyy_mode)
                    Next i_ext
                    '最大値の表示
                    g.DrawString("  最大速度 " & Format(dwav_AS.max_wav, "####0.000") & "cm/s", myFont, Brushes.Black, 400, 10)
                    g.DrawString("      時間 " & Format(dwav_AS.max_tim, "") & "sec", myFont, Brushes.Black, 400, 24)
                    ' dwav_AS.max holds the PSI value read from psi.out at the chosen angle, shown
                    ' with one decimal.
                    g.DrawString(" 　　PSI値 " & Format(dwav_AS.max, "0.0"), myFont, Brushes.Red, 400, 38)
                    Pic_補正後時刻歴.Refresh()
                End If
            End If
        End If
    End Sub

    Private Sub txt_rad_TextChanged(sender As Object, e As EventArgs) Handles txt_rad.TextChanged

    End Sub

    ''' <summary>
    ''' The first click after the box gains focus selects the whole angle text, so typing replaces
    ''' it. Select_Mode then stays True, so later clicks place the caret normally until focus is
    ''' lost.
    ''' </summary>
    Private Sub txt_rad_MouseDown(sender As Object, e As MouseEventArgs) Handles txt_rad.MouseDown
        '文字列全選択
        Dim tex As TextBox = CType(sender, TextBox)
        If Select_Mode = False Then
            tex.SelectAll()
            Select_Mode = True
        End If
    End Sub

    ''' <summary>
    ''' Resetting the flag makes the next click after focus returns select all the text again.
    ''' </summary>
    Private Sub txt_rad_LostFocus(sender As Object, e As EventArgs) Handles txt_rad.LostFocus
        Dim tex As TextBox = CType(sender, TextBox)
        Select_Mode = False
    End Sub

    ''' <summary>
    ''' Opens the list file from the last sweep in Notepad. psi_list.txt is chosen after the PSI
    ''' sweep and acc_list.txt otherwise, both looked up in DYN_PATH. A missing file gives a message
    ''' instead of starting Notepad.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim filePath As String
        '' ファイルパスを組み立てる
        If wave_mode = 1 Then
            filePath = "psi_list.txt"
        Else
            filePath = "acc_list.txt"
        End If

        Dim fullPath As String = System.IO.Path.Combine(DYN_PATH, filePath)

        ' ファイルが存在するか確認
        Try
            If System.IO.File.Exists(fullPath) Then
                ' ファイルが存在すればメモ帳で開く
                System.Diagnostics.Process.Start("notepad.exe", fullPath)
            Else
                ' ファイルが存在しない場合にエラーメッセージを表示
                MsgBox("表示するリストファイルが見つかりません。" & vbCrLf & fullPath, vbExclamation, "ファイル未検出")
            End If

        Catch ex As Exception
            ' ファイル操作中に発生した予期せぬエラーをキャッチ
            MsgBox("ファイルを開く際にエラーが発生しました。" & vbCrLf & ex.Message, vbCritical, "エラー")
        End Try
    End Sub
End Class
