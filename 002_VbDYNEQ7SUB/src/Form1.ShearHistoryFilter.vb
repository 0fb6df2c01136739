' Plots the waveform in dat as a time history on one bitmap and draws its axis ticks on a second,
' and runs the steps that turn the current conditions into a filtered-wave calculation. Both
' painting routines repeat the same search for the largest |dat| value and the same window
' arithmetic from Chk_d1501, Txt_d1501 and Txt_d1502, so the curve and the ticks line up only
' while the two copies agree. The curve routine also counts threshold excursions; its 0.65 branch
' leaves the peak of each excursion in peek and their count in pcnt, which
' Opb_d1501_CheckedChanged lists. The filter menu can copy dwav into twav before calling
' fill_Click, which validates and saves, deletes earlier outputs, waits for CalKh.exe, then reads
' and shows the results.
Imports System.Drawing.Imaging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Security.Cryptography
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "執筆禁止"


    ''' <summary>
    ''' Finds the peak, fixes the visible window, draws dat as joined segments, and then draws
    ''' either the 0.6 or the 0.65 threshold lines with a count. The window code must stay identical
    ''' to myPainting_せん断時刻歴軸値, or the curve will drift from the ticks.
    ''' </summary>
    Private Sub myPainting_せん断時刻歴(ByVal g As System.Drawing.Graphics)
        Dim I As Integer
        Dim maxX, scaleX, wave_endtime, src_time As Double
        Dim sekipnt As Long
        Dim space As Integer
        Dim maxY, scaleY, waveend As Double
        Dim src_maxy, dst_maxy As Double
        '軸線の色とペンの太さを決定します
        Dim myPen As New Pen(Color.Black)
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        'ビットマップのクリア
        g.Clear(Color.White)
        'ピクチャーボックスのクリア
        Pic_せん断時刻歴.Refresh()

        ' The guard tests dcnt.ws while the loops below use twav.ws. The pen and font are disposed
        ' on each early exit as well as at the end.
        If dcnt.ws <= 1 Then myPen.Dispose() : myFont.Dispose() : Exit Sub
        maxX = 0
        maxY = 0
        ' Strict < keeps the first index on ties. src_time is (I+1)*tim, so with tim 0.01 a peak
        ' at I=249 gives 2.5 s. src_maxy keeps the sign of the peak.
        For I = 0 To twav.ws - 1
            If maxX < Math.Abs(dat(I)) Then
                maxX = Math.Abs(dat(I))
                src_maxy = dat(I)
                src_time = twav.tim * (I + 1)
            End If
        Next

        ' maxY is the smallest even integer at or above maxX, times 10: maxX 7.3 gives I=8 and
        ' maxY 80. If maxX is above 5000, maxY stays 0.
        For I = 2 To 5000 Step 2
            If I * 1 >= maxX Then
                maxY = I * 10
                Exit For
            End If
        Next

        sekipnt = 0
        For I = 0 To 3600 Step 10
            If Int(twav.ws * twav.tim) <= I Then
                sekipnt = I
                Exit For
            End If
        Next

        ' Checked: the window ends at the peak time rounded up to a whole second, so 2.5 gives 3
        ' and an exact 3.0 stays 3. Unchecked: the typed end time is used, capped at
        ' Int(twav.ws*tim) rounded up. For example, 3000 samples at 0.01 with 40 typed gives 30.
        ' Non-numeric text reads as 0.
        If Chk_d1501.Checked Then
            sekipnt = Int(src_time + 0.999)
        Else
            sekipnt = Val(Txt_d1502.Text)
            If Int(twav.ws * twav.tim) < sekipnt Then
                sekipnt = Int(twav.ws * twav.tim + 0.999)
            End If
        End If
        dst_maxy = 0


        ' The start offset is subtracted, so sekipnt becomes the window width. An end of 30 with
        ' an offset of 5 gives 25. A width of 0 or less draws nothing more.
        space = Int(Val(Txt_d1501.Text))
        sekipnt = sekipnt - space

        If sekipnt <= 0 Then myPen.Dispose() : myFont.Dispose() : Exit Sub
        '軸のスケールを決定します ５×５の領域をとります
        scaleX = 680 / (sekipnt)
        ' For example, width 25 gives 27.2 px per second, and maxY 80 gives 1.4375. Because the
        ' plot multiplies dat by 10, a value of 8 rises 115 px above y=120, to y=5.
        scaleY = 115 / (maxY)

        ' wave_endtime is the x origin of the curve and waveend is its baseline y. Pixel y grows
        ' downward, so values are subtracted from 120.
        wave_endtime = 5
        waveend = 120

        '時刻歴波形
        Dim src_x, src_y, dst_x, dst_y As Integer
        Dim src_strttime, dst_strttime As Double
        Dim wcnt As Integer
        dst_maxy = 0
        dst_maxy = 0
        ' With a negative offset, wcnt starts at -offset/tim, which shifts the first sample right:
        ' an offset of −2 with tim 0.01 gives wcnt 200, so the curve starts at x = 5 + scaleX*2.
        ' CInt rounds half to even.
        wcnt = Math.Max(0, -CInt(space / twav.tim))
        myPen.Color = Color.Black
        ' Starts at the sample at the offset, or at sample 0 when the offset is negative, and wcnt
        ' counts from the window start so x does too. Stops at ws−2 because each segment also reads I+1.
        For I = Math.Max(0, CInt(space / twav.tim)) To twav.ws - 2
            src_strttime = wcnt * twav.tim
            dst_strttime = (wcnt + 1) * twav.tim

            src_x = CInt(wave_endtime + scaleX * src_strttime)
            dst_x = CInt(wave_endtime + scaleX * dst_strttime)

            src_y = CInt(waveend - scaleY * dat(I) * 10)
            dst_y = CInt(waveend - scaleY * dat(I + 1) * 10)

            g.DrawLine(myPen, src_x, src_y, dst_x, dst_y)

            wcnt = wcnt + 1

        Next
        ' src_time is formatted with an empty format string, so it shows as plain text.
        g.DrawString("最大値 " + Format(src_maxy, "0.000") + "kN/m2", myFont, Brushes.Black, 550, 10)
        g.DrawString("  時間 " + Format(src_time, "") + "sec", myFont, Brushes.Black, 550, 24)
        If Opb_d1501.Checked Then

            g.DrawString("  x0.6 " + Format(src_maxy * 0.6, "0.000") + "kN/m2", myFont, Brushes.Red, 550, 38)
            Dim cnt As Integer
            Dim drc As Boolean
            drc = False
            cnt = 0
            For I = 0 To CInt(src_time / twav.tim - 1)

                If src_maxy >= 0 Then
                    If src_maxy * 0.6 <= dat(I) And drc = False Then
                        drc = True
                        cnt = cnt + 1
                    End If
                Else
                    If src_maxy * 0.6 >= dat(I) And drc = False Then
                        drc = True
                        cnt = cnt + 1
                    End If
                End If

                If I < twav.ws - 1 Then
                    If dat(I) >= 0 And dat(I + 1) < 0 Then drc = False
                    If dat(I) < 0 And dat(I + 1) >= 0 Then drc = False
                End If
            Next
            ' The scan ends at the peak. That sample opens an excursion that no sign change has
            ' closed, so it is taken back out. cnt therefore counts the earlier excursions, and 2
            ' or fewer selects the first label.
            If drc Then cnt = cnt - 1
            Dim patern As String
            If cnt <= 2 Then
                patern = "衝撃型"
            Else
                patern = "振動型"
            End If
            g.DrawString("波形タイプ：" + patern, myFont, Brushes.Black, 10, 10)

            ' Lines span x 5 to 685. The solid line marks 0.6 of the peak on the peak's own side,
            ' and the dotted line mirrors it.
            src_x = 5
            src_y = CInt(waveend - scaleY * src_maxy * 0.6 * 10)
            dst_x = 685
            dst_y = src_y

            myPen.Color = Color.Red
            myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            g.DrawLine(myPen, src_x, src_y, dst_x, src_y)

            src_y = CInt(waveend - scaleY * src_maxy * 0.6 * 10 * -1)
            myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
            g.DrawLine(myPen, src_x, src_y, dst_x, src_y)
            myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Else
            g.DrawString(" x0.65 " + Format(src_maxy * 0.65, "0.000") + "kN/m2", myFont, Brushes.Red, 550, 38)
            Dim cnt As Integer
            Dim drc As Boolean
            drc = False
            cnt = 0
            ' The whole record is scanned by magnitude, so both signs count. Each new excursion at
            ' or above 0.65|peak| adds one entry to peek, and while drc stays true the largest
            ' |dat| in that excursion is kept.
            For I = 0 To twav.ws - 1
                If Math.Abs(src_maxy) * 0.65 <= Math.Abs(dat(I)) And drc = False Then
                    drc = True
                    cnt = cnt + 1
                    ' peek only grows and is never cleared, so entries past cnt can remain from an
                    ' earlier drawing. Readers must stop at pcnt.
                    If cnt > peek.Length Then ReDim Preserve peek(cnt - 1)
                    peek(cnt - 1) = Math.Abs(dat(I))
                End If
                If I < twav.ws - 1 Then
                    If dat(I) >= 0 And dat(I + 1) < 0 Then drc = False
                    If dat(I) < 0 And dat(I + 1) >= 0 Then drc = False
                End If
                If drc Then
                    If peek(cnt - 1) < Math.Abs(dat(I)) Then peek(cnt - 1) = Math.Abs(dat(I))
                End If
            Next
            g.DrawString("0.65τmaxの波数：" + cnt.ToString, myFont, Brushes.Black, 10, 10)

            ' pcnt is set only in this branch. The listing in Opb_d1501_CheckedChanged depends on
            ' it.
            pcnt = cnt
            src_x = 5
            src_y = CInt(waveend - scaleY * src_maxy * 0.65 * 10)
            dst_x = 685
            dst_y = src_y

            myPen.Color = Color.Red
            myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            g.DrawLine(myPen, src_x, src_y, dst_x, src_y)

            src_y = CInt(waveend - scaleY * src_maxy * 0.65 * 10 * -1)
            myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
            g.DrawLine(myPen, src_x, src_y, dst_x, src_y)
            myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        End If
        'ピクチャーの値を反映させます
        Pic_せん断時刻歴.Refresh()
        myPen.Dispose()
        myFont.Dispose()
    End Sub


    ''' <summary>
    ''' Clears to gray, frames 775×309, and repeats the curve routine's peak and window arithmetic.
    ''' It then draws time ticks under the curve and value ticks beside it, using the same scaleX
    ''' and scaleY.
    ''' </summary>
    Private Sub myPainting_せん断時刻歴軸値(ByVal g As System.Drawing.Graphics)
        Dim I As Integer
        Dim maxX, scaleX, endmeshnum, scaleY, maxY As Double
        Dim space_sec As Integer
        Dim src_maxy, src_time As Double
        Dim scale_begin, scale_end As Double
        Dim yy, xx As Integer
        Dim strYN As String
        'ビットマップのクリア
        g.Clear(Color.Gainsboro)


        Dim myPen As New Pen(Color.Black)
        Dim myFont As New Font("ＭＳ ゴシック", 9)


        g.DrawLine(myPen, 0, 0, 775, 0)
        g.DrawLine(myPen, 775, 0, 775, 309)
        g.DrawLine(myPen, 775, 309, 0, 309)
        g.DrawLine(myPen, 0, 309, 0, 0)

        'ピクチャーボックスのクリア
        Pic_せん断時刻歴軸値.Refresh()
        ' With dcnt.ws of 1 or less, only the frame is drawn.
        If dcnt.ws > 1 Then
            maxX = 0
            maxY = 0
            For I = 0 To twav.ws - 1
                If maxX < Math.Abs(dat(I)) Then
                    maxX = Math.Abs(dat(I))
                    src_maxy = dat(I)
                    src_time = twav.tim * (I + 1)
                End If
            Next

            For I = 2 To 5000 Step 2
                If I * 1 >= maxX Then
                    maxY = I * 10
                    Exit For
                End If
            Next


            Dim sekipnt As Long
            sekipnt = 0

            For I = 0 To 3600 Step 10
                If Int(twav.ws * twav.tim) <= I Then
                    sekipnt = I
                    Exit For
                End If
            Next

            If Chk_d1501.Checked Then
                sekipnt = Int(src_time + 0.999)
            Else
                sekipnt = Val(Txt_d1502.Text)
                If Int(twav.ws * twav.tim) < sekipnt Then
                    sekipnt = Int(twav.ws * twav.tim + 0.999)
                End If
            End If
            space_sec = Int(Val(Txt_d1501.Text))
            sekipnt = sekipnt - space_sec

            If sekipnt <= 0 Then myPen.Dispose() : myFont.Dispose() : Exit Sub

            '軸のスケールを決定します ５×５の領域をとります
            scaleX = 680 / (sekipnt)
            scaleY = 115 / (maxY)

            scale_begin = 65

            scale_end = 269

            '横軸線を表示

            Dim xx2, yy2 As Integer

            Dim jiku_dan As Integer

            ' A width of 25 gives ticks every 5 s. Each label adds the offset, so with an offset
            ' of 5 the ticks read 5 to 30.
            If sekipnt <= 10 Then
                jiku_dan = 1
            ElseIf sekipnt <= 30 Then
                jiku_dan = 5
            Else
                jiku_dan = 10
            End If

            myPen.Color = Color.Black

            For I = 0 To sekipnt Step jiku_dan
                'X座標を決定します
                xx = CInt(73 + scaleX * I)
                xx2 = CInt(73 + scaleX * I)
                'Y座標を決定します
                yy = CInt(scale_end)
                yy2 = CInt(scale_end + 7)


                '軸線を描画します
                g.DrawLine(myPen, xx, yy, xx2, yy2)
                '値を表示します
                g.DrawString(Space(5 - Len(Format((I + space_sec), "###0"))) + (I + space_sec).ToString, myFont, Brushes.Black, xx - 26, yy2 + 2)
            Next
            ' yy2 still holds the last tick bottom, 276, so the unit text sits just under the tick
            ' labels.
            g.DrawString("(秒)", myFont, Brushes.Black, 745, yy2 + 14)


            '縦座標
            '+部
            If Int(maxY) <= 100 Then
                jiku_dan = 20
            ElseIf Int(maxY) <= 500 Then
                jiku_dan = 100
            Else
                jiku_dan = 250
            End If

            ' Ticks rise from y=147, unlike the curve's baseline of 120. Labels are I*0.1, which
            ' undoes the ×10 in maxY. With maxY 80: step 20, labels 0 to 8, and 20 is 28.75 px.
            For I = 0 To Int(maxY) Step jiku_dan
                'X座標を決定します
                xx = CInt(scale_begin)
                xx2 = CInt(scale_begin - 7)
                'Y座標を決定します
                yy = CInt(147 - scaleY * I)
                yy2 = yy

                'ドットをスケールにそって付けます
                g.DrawLine(myPen, xx, yy, xx2, yy2)
                '値を表示します
                strYN = Space(5 - Len(Format((I * 0.1), "####0"))) + (I * 0.1).ToString
                g.DrawString(strYN, myFont, Brushes.Black, xx2 - 34, yy2 - 5)
            Next
            '-部

            For I = 0 To Int(-maxY) Step -jiku_dan
                'X座標を決定します
                xx = CInt(scale_begin)
                ' The negative loop mirrors the positive one downward, so the tick and label at 0
                ' are drawn twice.
                xx2 = CInt(scale_begin - 7)
                'Y座標を決定します
                yy = CInt(147 - scaleY * I)
                yy2 = yy

                'ドットをスケールにそって付けます
                g.DrawLine(myPen, xx, yy, xx2, yy2)
                '値を表示します
                strYN = Space(5 - Len(Format((I * 0.1), "####0"))) + (I * 0.1).ToString
                g.DrawString(strYN, myFont, Brushes.Black, xx2 - 34, yy2 - 5)
            Next

            ' xx still holds scale_begin (65) from the loop, so the unit label lands at x 30.
            g.DrawString("(kN/m2)", myFont, Brushes.Black, xx - 35, 13)
            g.DrawLine(myPen, 65, 32, 65, 262)
            ' 753 = 73 + 680, so the time axis spans exactly scaleX*sekipnt.
            g.DrawLine(myPen, 73, 269, 753, 269)
            'ピクチャーの値を反映させます
            Pic_せん断時刻歴軸値.Refresh()
        End If
        myPen.Dispose()
        myFont.Dispose()

    End Sub

    ''' <summary>
    ''' Fires on both check and uncheck. It clears pcnt and TextBox1 before any early exit, then
    ''' re-runs stras_read and stras_disp for the Val of the selected item.
    ''' </summary>
    Private Sub Opb_d1501_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opb_d1501.CheckedChanged
        Dim pap_no As Integer
        Dim I As Integer
        Dim str, str1 As String

        pcnt = 0
        str = ""
        TextBox1.Text = ""
        If Cmb_d1501.Items.Count = 0 Then Exit Sub
        If Cmb_d1501.SelectedIndex < 0 Then Exit Sub
        pap_no = Val(Cmb_d1501.Items.Item(Cmb_d1501.SelectedIndex))

        Call stras_read(pap_no)
        Call stras_disp(pap_no)
        Label28.Text = "No." + pap_no.ToString + " せん断応力時刻歴"
        ' Only the last branch acts: with Opb_d1502 checked and pcnt positive, it lists
        ' peek(0..pcnt−1) as lines like "1 , 12.345 kN/m2".
        If Opb_d1502.Checked = False Then
        ElseIf pcnt <= 0 Then
        Else
            For I = 0 To pcnt - 1
                str1 = Format(I + 1, "") + " , " + Format(peek(I), "##0.000") + " kN/m2" + vbCrLf
                str = str + str1
            Next
            TextBox1.Text = str
        End If


    End Sub

    ''' <summary>
    ''' This handler runs on every keystroke, and Val reads partial text such as "1." as 1.
    ''' </summary>
    Private Sub Txt_d1501_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_d1501.TextChanged
        Dim pap_no As Integer
        If Cmb_d1501.Items.Count = 0 Then Exit Sub
        If Cmb_d1501.SelectedIndex < 0 Then Exit Sub
        pap_no = Val(Cmb_d1501.Items.Item(Cmb_d1501.SelectedIndex))

        Call stras_read(pap_no)
        Call stras_disp(pap_no)
        Label28.Text = "No." + pap_no.ToString + " せん断応力時刻歴"
    End Sub

    Private Sub Txt_d1502_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_d1502.TextChanged
        Dim pap_no As Integer
        If Cmb_d1501.Items.Count = 0 Then Exit Sub
        If Cmb_d1501.SelectedIndex < 0 Then Exit Sub
        pap_no = Val(Cmb_d1501.Items.Item(Cmb_d1501.SelectedIndex))

        Call stras_read(pap_no)
        Call stras_disp(pap_no)
        Label28.Text = "No." + pap_no.ToString + " せん断応力時刻歴"

    End Sub

    ''' <summary>
    ''' When Chk_d1501 is checked, the painting code ignores Txt_d1502, so the box is disabled to
    ''' match.
    ''' </summary>
    Private Sub Chk_d1501_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_d1501.CheckedChanged
        Dim pap_no As Integer
        If Cmb_d1501.Items.Count = 0 Then Exit Sub
        If Cmb_d1501.SelectedIndex < 0 Then Exit Sub
        pap_no = Val(Cmb_d1501.Items.Item(Cmb_d1501.SelectedIndex))

        Call stras_read(pap_no)
        Call stras_disp(pap_no)
        If Chk_d1501.Checked Then
            Txt_d1502.Enabled = False
        Else
            Txt_d1502.Enabled = True
        End If
    End Sub

    Private Sub Opb_d1502_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opb_d1502.CheckedChanged
    End Sub


    ''' <summary>
    ''' The dialog is modal and is disposed once it closes.
    ''' </summary>
    Private Sub Btn_0107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0107.Click
        '基盤層選択ダイアログ
        Dim dlg As New Dialog18
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub


    ''' <summary>
    ''' When CheckBox1 is checked, twav takes dcnt.ws and dwav.tim and copies dwav.dat, multiplied
    ''' by dwav.max when max_sw is nonzero. fill_Click runs either way.
    ''' </summary>
    Private Sub フィルター処理ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles フィルター処理ToolStripMenuItem.Click
        Dim cnt1 As Long
        If CheckBox1.Checked Then
            twav.ws = dcnt.ws
            twav.tim = dwav.tim
            ReDim twav.dat(twav.ws)
            For cnt1 = 0 To dcnt.ws - 1
                If dwav.max_sw = 0 Then
                    twav.dat(cnt1) = dwav.dat(cnt1)
                Else
                    twav.dat(cnt1) = dwav.dat(cnt1) * dwav.max
                End If
            Next
            fill_Click()
        Else
            fill_Click()
        End If
    End Sub

    Private Sub fill_Click()
        Dim sv_err As Integer
        Dim ret As DialogResult
        Dim str, cap As String

        ' The current drive and directory are set so that the relative names used by Dir, Kill and
        ' Process.Start resolve under DYN_PATH.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        '基本情報の書き込み
        Call put_kihon_jk()
        '動的変形特性の書き込み
        Call put_dosou_jk()
        '液状化パラメータの書き込み
        Call put_ekijyo_jk()
        '地震波の書き込み
        Call put_jnami_jk()

        ' This exit comes after the four condition sets have been written, so those writes happen
        ' even when the calculation is skipped.
        If dinf.gyaku = 1 And dinf.keisan = 0 Then
            cap = "計算確認"
            str = "引き戻し解析のため照査用震度の算出は省略します。"
            Call MsgBox(str, vbInformation, cap)
            Exit Sub
        End If

        ' For tp 6 or 12 with kijyun 0 and snd 1, sbs must be at least 0.0001, and so must sbs2
        ' when sbs_sw is 1. Otherwise the warning is shown and the run stops before saving.
        If (dinf.kijyun = 0 And dfil.tp = 6 And dinf.snd = 1) Or (dinf.kijyun = 0 And dfil.tp = 12 And dinf.snd = 1) Then
            Dim msg As String
            msg = ""
            If dfil.tp = 6 And dfil.sbs < 0.0001 Then
                msg = "桟橋用のフィルター条件が未設定です。構造物の固有周期と応答スペクトルの減衰定数を確認して下さい。"
            End If
            If dfil.tp = 12 And dfil.sbs < 0.0001 Then
                msg = "胸壁用のフィルター条件が未設定です。構造物の固有周期と応答スペクトルの減衰定数を確認して下さい。"
            End If

            If dfil.tp = 6 And dfil.sbs_sw = 1 And (dfil.sbs < 0.0001 Or dfil.sbs2 < 0.0001) Then
                msg = "桟橋用のフィルター条件が未設定です。構造物の固有周期と応答スペクトルの減衰定数を確認して下さい。"
            End If
            If dfil.tp = 12 And dfil.sbs_sw = 1 And (dfil.sbs < 0.0001 Or dfil.sbs2 < 0.0001) Then
                msg = "胸壁用のフィルター条件が未設定です。構造物の固有周期と応答スペクトルの減衰定数を確認して下さい。"
            End If
            If msg.Equals("") = False Then
                Call MsgBox(msg, vbExclamation Or vbQuestion Or vbMsgBoxSetForeground, "注意")
                Exit Sub
            End If
        End If


        ' A negative sv_err stops the run. If EDT differs from ORG, the prompt defaults to No. Yes
        ' saves through add_save_Click while the name is still the untitled placeholder, and a
        ' failed save aborts. No continues without saving.
        Call savefile("EDT", 1, sv_err)
        If sv_err < 0 Then Exit Sub
        '検討条件が変更されている場合は変更するか確認する

        If chk_data("EDT", "ORG") Then
            str = "検討条件が更新されています。保存しますか？"
            cap = "保存確認"
            ret = MsgBox(str, vbInformation + vbYesNoCancel + vbDefaultButton2, cap)
            If ret = DialogResult.Yes Then
                If SaveFileDialog1.FileName = "無題" Then
                    If add_save_Click() = False Then Exit Sub
                Else
                    If save_Click() = False Then Exit Sub
                End If
            ElseIf ret = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        FILTER_SW = False
        'フーリエスペクトルファイルの抹殺
        If Not (Dir("JES00040.PDT") = "") Then Kill("JES00040.PDT")
        If Not (Dir("sek_kh.dat") = "") Then Kill("sek_kh.dat")
        If Not (Dir("fu_spc.csv") = "") Then Kill("fu_spc.csv")
        If Not (Dir("kekks.csv") = "") Then Kill("kekks.csv")
        If Not (Dir("加速度フーリエスペクトル1.BMP") = "") Then Kill("加速度フーリエスペクトル1.BMP")
        If Not (Dir("加速度フーリエスペクトル2.BMP") = "") Then Kill("加速度フーリエスペクトル2.BMP")
        If Not (Dir("加速度応答スペクトル2.BMP") = "") Then Kill("加速度応答スペクトル2.BMP")
        If Not (Dir("加速度応答スペクトル3.BMP") = "") Then Kill("加速度応答スペクトル3.BMP")
        If Not (Dir("地表面加速度波形1.BMP") = "") Then Kill("地表面加速度波形1.BMP")
        If Not (Dir("地表面加速度波形2.BMP") = "") Then Kill("地表面加速度波形2.BMP")

        ' Clears the earlier seismic values and their text boxes before anything is recalculated.
        FLIP_SW = False
        dfil.snd = 0
        dfil.snd1 = 0
        dfil.snd2 = 0
        Txt_0500.Text = Format(0, "0.000")
        Txt_0501.Text = Format(0, "0.000")
        Txt_0502.Text = Format(0, "0.000")
        Call savefile("CAL", 1, sv_err)
        dwav.tim2 = twav.tim
        Call cal_data_make2() '一般用
        Call cal_data_make3() '鉄道基準用
        ' The date and time are stored as two-digit strings from the local clock.
        dinf.dt(0) = Format(DateTime.Now, "yy")
        dinf.dt(1) = Format(DateTime.Now, "MM")
        dinf.dt(2) = Format(DateTime.Now, "dd")
        dinf.tm(0) = Format(DateTime.Now, "HH")
        dinf.tm(1) = Format(DateTime.Now, "mm")
        dinf.tm(2) = Format(DateTime.Now, "ss")

        '照査用震度の為の入力波作成
        Call check_list()
        Dim msgx2 As Boolean
        msgx2 = False
        ' snd is forced to 0 for this run, and msgx2 records that. Every later exit restores it:
        ' the empty-wave exit, the failed-process exit, and the final branch.
        If dinf.kijyun = 1 And dinf.snd = 1 And dfil.tp2 = 0 Then
            dinf.snd = 0
            msgx2 = True
        End If
        Call wave_read()
        Call wave_disp(1)

        ' Form3 has not been shown yet, so this exit only restores snd.
        If twav.ws < 1 Then
            cap = "注意"
            str = "出力波形の加速度時刻歴を設定してください。"
            Call MsgBox(str, vbExclamation Or vbQuestion Or vbMsgBoxSetForeground, cap)
            If msgx2 Then dinf.snd = 1
            Exit Sub
        Else
            Form3.Show(Me)
            Form3.Lbl_0701.Text = "出力波形を応答スペクトルに変換"
            Form3.Refresh()

            Call ospe_cal(1)
            Form3.PrgBar_04.Visible = False
            Form3.Lbl_0701.Text = "帳票作成"
            Form3.Refresh()
            '帳票に必要なデータ
            '元加速度時刻歴ＰＤＦフォーマット波データの作成／
            Call wave_ans_pfm()
            '元加速度時刻歴データの作成
            Call wave_ans_prn()
        End If

        ' The form is disabled while the UI thread polls HasExited, sleeping 10 ms through
        ' WaitForExit between checks. A nonzero exit code closes Form3, re-enables the form and
        ' stops.
        Dim myProcess As System.Diagnostics.Process
        Me.Enabled = False
        myProcess = System.Diagnostics.Process.Start("CalKh.exe")
        Do
            If myProcess.HasExited Then
                Dim exitCode As Integer = myProcess.ExitCode
                myProcess.Close()
                myProcess.Dispose()
                If exitCode <> 0 Then
                    cap = "エラー"
                    str = "照査用設計震度の算出にて異常終了しました。"
                    Call MsgBox(str, vbExclamation, cap)
                    Form3.Close()
                    Me.Enabled = True
                    Me.Activate()
                    If msgx2 Then dinf.snd = 1
                    Exit Sub
                Else
                    ' FILTER_SW is set only when snd is 1 and neither filter case applies (kijyun
                    ' 0 with tp 6 or 12, kijyun 1 with tp2 0). Only then is kekks read.
                    If dinf.snd = 0 Or (dinf.kijyun = 0 And dfil.tp = 6) Or (dinf.kijyun = 0 And dfil.tp = 12) Or (dinf.kijyun = 1 And dfil.tp2 = 0) Then
                        FILTER_SW = False
                    Else
                        FILTER_SW = True
                    End If
                    Exit Do
                End If
            End If
            myProcess.WaitForExit(10)
        Loop
        If FILTER_SW Then kekks_read()
        Call wave_disp(1)
        Call ospe_disp(1)

        Call fsp_read()
        Call fsp_disp()
        Call fu_spe_prn()
        ' In these filter cases, the value shown in Txt_0500 comes from ospe_cal(2) and dfil.snd.
        ' Lbl_0506 shows sbg for tp 6 and khg for tp 12.
        If (dinf.kijyun = 0 And dfil.tp = 6 And dinf.snd = 1) Or (dinf.kijyun = 0 And dfil.tp = 12 And dinf.snd = 1) Then
            '設計震度をフィルター理論値で求める
            Call ospe_cal(2)
            Call ospe_disp(2)
            Call ospe_disp(1)
            Txt_0500.Text = Format(dfil.snd, "##0.000")
            Lbl_0505.Text = dfil.sbs
            If dfil.tp = 6 Then
                Lbl_0506.Text = dfil.sbg
            End If
            If dfil.tp = 12 Then
                Lbl_0506.Text = dfil.khg
            End If
            Lbl_0507.Text = dinf.sp_bun
            Lbl_0508.Text = dinf.sp_min
            Lbl_0509.Text = dinf.sp_max
            Call sek_kh_prn()
            Form3.Close()
            Me.Enabled = True
            Me.Activate()
            Tab_05.SelectedTab = TabPage9
            Tsb_05.PerformClick()
        Else
            ' This branch reads snd only when it is 1. A forced 0 is restored here before
            ' sek_kh_prn2 runs.
            If dinf.snd = 1 Then
                Call snd_read()
                Call sek_kh_prn()
            End If
            If msgx2 = True Then
                dinf.snd = 1
                Call sek_kh_prn2()
            End If

            Form3.Close()
            Me.Enabled = True
            Me.Activate()
            Tab_05.SelectedTab = TabPage9
            Tsb_05.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Resets dcnt.wsns to 0 and leaves dwav_NS.dat with a single element before the modal dialog
    ''' opens.
    ''' </summary>
    Private Sub SMACB2フィルタToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SMACB2フィルタToolStripMenuItem.Click
        Dim dlg As New Dialog7
        dcnt.wsns = 0
        ReDim dwav_NS.dat(dcnt.wsns)
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub
#End Region


End Class
