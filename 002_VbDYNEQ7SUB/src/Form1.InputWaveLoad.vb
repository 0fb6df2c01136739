' Loads an input earthquake waveform from a text file the user picks, fills the shared dwav and
' dcnt structures, and redraws the waveform and response spectrum plots from them. The button
' pressed decides which of two file layouts is parsed. The chosen path is saved in the registry,
' and READ_SW is set only when the time step and sample count pass a final check. The checkbox and
' text box let the user set the waveform maximum dwav.max as an absolute value, and both redraw
' the waveform plots. The menu item and toolbar button run the same calculation routine.
Imports AeC
Imports System.IO
Imports System.Text
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Btn_0400 reads a free-format file and Btn_0401 reads a fixed-column file. Errors before the
    ''' dialog closes go to eventerror3. Errors after a file is chosen go to eventerror.
    ''' </summary>
    Private Sub Btn_0400_Click(sender As Object, e As EventArgs) Handles Btn_0401.Click, Btn_0400.Click


        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        On Error GoTo eventerror3

        Dim fids As String               'file id 
        Dim fname, dirs, LINE_DATA, ret As String
        Dim SLEN, flen As Long
        Dim ii As Integer
        Dim cntlen As Long
        Dim sr As StreamReader

        Dim wd, wams, wds() As String
        Dim ACC, MAX_ACC As Double
        Dim sbuf As String
        Dim gra As Graphics
        Dim cnt, contd As Integer
        Dim contw As Long


        ' The saved path is a full file name, so the loop cuts off everything after the last
        ' backslash and keeps the backslash. For "ab\wave.dat", 8 characters follow position 3, so
        ' cnt is 8 and Left keeps "ab\". With no backslash, cnt stays 0 and the whole string is
        ' kept.
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = Nothing Then
            Wave_path = DYN_PATH & "\WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")

            SLEN = Len(Wave_path)

            cnt = 0
            For cntlen = 0 To SLEN - 1
                If ("\" = Mid$(Wave_path, SLEN - cntlen, 1)) Then
                    cnt = cntlen
                    Exit For
                End If
            Next cntlen
            Wave_path = Microsoft.VisualBasic.Left(Wave_path, SLEN - cnt)
        End If

        OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        OpenFileDialog3.Filter = ("すべてのファイル (*.*)|*.*")
        ret = OpenFileDialog3.ShowDialog()

        If ret = vbCancel Then
            Exit Sub
        Else
            Wave_path = OpenFileDialog3.FileName
        End If

        On Error GoTo 0

        fname = OpenFileDialog3.FileName

        fids = FreeFile()
        On Error GoTo eventerror

        SLEN = Len(fname)
        ' This is the same backward scan, but it keeps the tail: for "ab\wave.dat", wd is 8 and
        ' Right gives "wave.dat", which becomes the title.
        For cntlen = 0 To SLEN - 1
            If ("\" = Mid$(fname, SLEN - cntlen, 1)) Then
                wd = cntlen
                Exit For
            End If
        Next cntlen
        wams = Microsoft.VisualBasic.Right$(fname, wd)

        dwav.title = wams
        lbl_title.Text = ""

        sr = My.Computer.FileSystem.OpenTextFileReader(fname, Encoding.GetEncoding("shift_jis"))
        MAX_ACC = 0.0#


        ' In the free format, tokens are split by spaces, tabs or commas over any number of lines.
        ' Token 0 is the sample count, token 1 the time step, and the rest are samples. Empty
        ' tokens from repeated separators are skipped.
        If sender Is Btn_0400 Then
            contd = 0
            Do Until sr.EndOfStream
                sbuf = sr.ReadLine
                sbuf = sbuf.Trim(New Char() {" "})
                sbuf = sbuf.Replace(vbTab, ",")
                sbuf = sbuf.Replace(" ", ",")
                wds = sbuf.Split(New Char() {","})

                cntlen = wds.Count() - 1
                For contw = 0 To cntlen

                    If Not (wds(contw).Equals("")) Then

                        If contd = 0 Then
                            dcnt.ws = Val(wds(contw))
                            ' Counts above 32768 are refused unless FLIP_SW is set. ReDim gives
                            ' ws+1 slots, indexed 0 to ws.
                            If dcnt.ws > 32768 And FLIP_SW = False Then GoTo eventerror2
                            ReDim Preserve dwav.dat(dcnt.ws)
                        ElseIf contd = 1 Then
                            dwav.tim = Val(wds(contw))
                        Else
                            dwav.dat(contd - 2) = Val(wds(contw))
                            ' Only a strictly larger absolute value replaces the peak, so ties
                            ' keep the earliest sample. The peak time is the step times the
                            ' 1-based sample number: step 0.01 at index 4 gives 0.05.
                            If MAX_ACC < System.Math.Abs(dwav.dat(contd - 2)) Then
                                MAX_ACC = System.Math.Abs(dwav.dat(contd - 2))
                                dwav.max_tim = dwav.tim * (contd - 2 + 1)
                                dwav.max_wav = dwav.dat(contd - 2)
                            End If
                        End If

                        contd = contd + 1
                        ' Reading stops once count+2 tokens are consumed, and the rest of the file
                        ' is ignored. With ws 3, the fifth token makes contd 5. A file that ends
                        ' sooner leaves the later slots unfilled by this load.
                        If contd = (dcnt.ws + 2) Then GoTo eventerror0

                    End If
                Next contw
            Loop
        Else

            ' The fixed layout's first line holds the time step in columns 70–75, the count in
            ' columns 76–79 and the maximum in columns 47–56. Each following line holds one
            ' sample.
            LINE_DATA = sr.ReadLine
            dwav.tim = Val(Mid(LINE_DATA, 70, 6))
            dcnt.ws = Val(Mid(LINE_DATA, 76, 4))
            If dcnt.ws > 32768 And FLIP_SW = False Then GoTo eventerror2
            ReDim dwav.dat(dcnt.ws)

            cntlen = 0
            For contd = 0 To dcnt.ws - 1
                sbuf = sr.ReadLine
                dwav.dat(contd) = Val(sbuf)

                If MAX_ACC < System.Math.Abs(dwav.dat(contd)) Then
                    MAX_ACC = System.Math.Abs(dwav.dat(contd))
                    dwav.max_tim = dwav.tim * (contd + 1)
                    dwav.max_wav = dwav.dat(contd)

                End If
            Next contd

            ' Setting the text and ticking the checkbox can raise their change handlers, which may
            ' set dwav.max and redraw the waveform before the redraw below.
            Txt_0400.Text = Format(Val(Mid(LINE_DATA, 47, 10)), "###0.000")
            dwav.max = System.Math.Abs(Val(Txt_0400.Text))
            Opb_0402.Checked = True
            Chk_0400.Checked = True
        End If

' This point is reached when the free-format loop stops early and when either branch finishes.
eventerror0:

        sr.Close()

        ' The path saved here is the one the directory-stripping at the top reads on the next
        ' load.
        SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' Output from an earlier wave is removed so it does not stay beside the new input.
        If (Dir("SMAC_OUT", 0) <> "") Then Kill("SMAC_OUT")

        gra = Graphics.FromImage(Pic_入力地震波.Image)                     '入力地震波オブジェクト作成
        Call myPainting_入力地震波(gra)                                    '入力地震波描画 


        gra.Dispose()
        gra = Graphics.FromImage(Pic_入力地震波軸値.Image)                 '入力地震波軸値オブジェクト作成
        Call myPainting_入力地震波軸値(gra)                                '入力地震波軸値描画 
        gra.Dispose()

        ' The spectrum count is reset, and every cell and row header of the result grid is blanked
        ' before the spectrum plots are redrawn.
        dacs.cnt = 0
        For cnt = 0 To AeC_GRID9.RowCount - 1
            AeC_GRID9.Rows(cnt).HeaderCell.Value = ""
            For contd = 0 To AeC_GRID9.ColumnCount - 1
                AeC_GRID9.Rows(cnt).Cells(contd).Value = ""
            Next contd
        Next cnt

        gra = Graphics.FromImage(Pic_入力応答スペクトル.Image)             '入力応答スペクトルオブジェクト作成
        Call myPainting_入力応答スペクトル(gra)                            '入力応答スペクトル描画 
        gra.Dispose()
        gra = Graphics.FromImage(Pic_入力応答スペクトル軸値.Image)         '入力応答スペクトル軸値オブジェクト作成
        Call myPainting_入力応答スペクトル軸値(gra)                        '入力応答スペクトル軸値描画 

        gra.Dispose()

        lbl_title.Text = wams

        ' This check runs after the path is saved and the plots are redrawn. A step below 0.001 or
        ' a count below 1 still shows the error and clears the wave fields.
        If dwav.tim < 0.001 Or dcnt.ws < 1 Then GoTo eventerror

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        READ_SW = True

        Exit Sub

eventerror:

        ' sr is Nothing if the failure came before the file was opened.
        If sr IsNot Nothing Then sr.Close()
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", vbCritical + vbMsgBoxSetForeground, "異常終了")
        dcnt.ws = 0
        dwav.max_tim = 0.0#
        dwav.max = 0.0#
        dwav.max_wav = 0.0#
        dwav.title = ""

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Exit Sub

' This clears the same fields as eventerror, then unticks the maximum checkbox and resets its
' text, which raises their change handlers.
eventerror2:
        '####2つ以上のbreakが使えないため

        sr.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", vbCritical + vbMsgBoxSetForeground, "異常終了")
        dcnt.ws = 0
        dwav.max_tim = 0.0#
        dwav.max = 0.0#
        dwav.max_wav = 0.0#
        dwav.title = ""

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Chk_0400.Checked = False
        Txt_0400.Text = "0.000"


        Exit Sub

' A failure during dialog setup only restores the working directory.
eventerror3:

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

    End Sub

    ''' <summary>
    ''' max_sw is 1 when ticked and 0 when not. Only when ticked is dwav.max reread from the text
    ''' box; otherwise it keeps its last value. Both states redraw.
    ''' </summary>
    Private Sub Chk_0400_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_0400.CheckedChanged
        Dim gra As Graphics

        If Chk_0400.Checked = True Then
            dwav.max_sw = 1
            Txt_0400.Enabled = True
        Else
            dwav.max_sw = 0
            Txt_0400.Enabled = False
        End If

        If dwav.max_sw = 1 Then
            dwav.max = Math.Abs(Val(Txt_0400.Text))
        End If

        gra = Graphics.FromImage(Pic_入力地震波.Image)                     '入力地震波オブジェクト作成
        Call myPainting_入力地震波(gra)                                    '入力地震波描画 
        gra.Dispose()
        gra = Graphics.FromImage(Pic_入力地震波軸値.Image)                 '入力地震波軸値オブジェクト作成
        Call myPainting_入力地震波軸値(gra)                                '入力地震波軸値描画 
        gra.Dispose()

    End Sub

    Private Sub Txt_0400_TextChanged(sender As Object, e As EventArgs) Handles Txt_0400.TextChanged
        Dim gra As Graphics

        ' Values between -0.0000001 and 0 are not treated as negative. Removing the minus signs
        ' raises this handler again with positive text, so the value is applied by that inner call
        ' and again by this one.
        If Val(Txt_0400.Text) < -0.0000001 Then
            MsgBox("波形の最大値は絶対値で設定します。", vbCritical + vbMsgBoxSetForeground, "注意")
            Txt_0400.Text = Txt_0400.Text.Replace("-", "")

        End If

        ' Only values strictly between 0 and 10000 update dwav.max, whether or not the checkbox is
        ' ticked. Zero, blank or larger entries keep the previous maximum.
        If Val(Txt_0400.Text) > 0.0# And Val(Txt_0400.Text) < 10000.0# Then
            dwav.max = Math.Abs(Val(Txt_0400.Text))

            gra = Graphics.FromImage(Pic_入力地震波.Image)                     '入力地震波オブジェクト作成
            Call myPainting_入力地震波(gra)                                    '入力地震波描画 
            gra.Dispose()
            gra = Graphics.FromImage(Pic_入力地震波軸値.Image)                 '入力地震波軸値オブジェクト作成
            Call myPainting_入力地震波軸値(gra)                                '入力地震波軸値描画 
            gra.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The menu item and toolbar button both start the same calculation through cal_Click.
    ''' </summary>
    Private Sub 実行ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 実行ToolStripMenuItem.Click
        Call cal_Click()
    End Sub
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Call cal_Click()
    End Sub


End Class
