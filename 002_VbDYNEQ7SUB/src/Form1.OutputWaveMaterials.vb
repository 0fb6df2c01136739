' Draws an output acceleration waveform and a matching axis panel, and lets the user edit, save
' and load the material-property tables of ten slots held in doms. Both painting routines work out
' the same vertical full scale mxe and the same time length, so the trace and the separate axis
' panel use the same scale. The checked button among Opt_0201..Opt_0210 picks the slot gno.
' Focusing a title box checks its button, and grid edits, CSV save and CSV load all read or write
' doms(gno). After grid edits and loads, Pic_材料特性 is redrawn. GH_path keeps the last folder used
' by the file dialogs.
Option Strict Off
Option Explicit On


Imports AeCL2
Partial Public Class Form1
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Plots twav.dat on a white panel, or the raw trace in gray with the filtered twav.dat2 in red
    ''' when FILTER_SW is set, and writes the peak values in the top right.
    ''' </summary>
    Private Sub myPainting_出力地震波(ByVal g As Graphics)  '毎回呼ばれる.
        Dim XM As PointF
        Dim YM As PointF
        Dim j As Integer

        '描画用のペンを作成する()
        Dim P1 As System.Drawing.Pen

        P1 = New System.Drawing.Pen(System.Drawing.Color.Black)
        Dim f As New Font("ＭＳ ゴシック", 9)

        g.Clear(Color.White)
        Pic_出力地震波.Refresh()

        ' With no samples (ws 0) the panel is cleared and left blank.
        If (twav.ws <> 0) Then
            Dim max As Integer = 0
            Dim mxe As Double = 0

            If Chk_0500.Checked Then
                max = Val(Txt_0503.Text)
                ' A manual full scale of 10 gal or less leaves the panel blank. The axis routine
                ' has no such cut-off.
                If max <= 10 Then
                    P1.Dispose()
                    f.Dispose()
                    Exit Sub
                End If
            Else
                ' The automatic scale comes from the largest absolute sample, rounded into the
                ' Integer max. The filtered trace counts too, so neither curve is clipped.
                For j = 0 To twav.ws - 1
                    If max < Math.Abs(twav.dat(j)) Then
                        max = Math.Abs(twav.dat(j))
                    End If
                Next
                If FILTER_SW Then
                    For j = 0 To twav.ws - 1
                        If max < Math.Abs(twav.dat2(j)) Then
                            max = Math.Abs(twav.dat2(j))
                        End If
                    Next
                End If
            End If
            ' mxe is the smallest multiple of 100 not below max: 347 gives 400, and 0 gives 0. A
            ' peak above 10000 matches no step and leaves mxe at 0.
            For i = 0 To 10000 Step 100
                If (i * 1.0) >= max Then
                    mxe = i * 1.0
                    Exit For
                End If
            Next i
            ' From 2000 gal the scale uses steps of 1000 instead, at or above the peak: 2500
            ' gives 3000, and 2000 itself gives 2000.
            If max >= 2000 Then
                For i = 0 To 10000 Step 1000
                    If (i * 1.0) >= max Then
                        mxe = i * 1.0
                        Exit For
                    End If
                Next i
            End If
            ' A manual scale is used exactly as entered, without the rounding above.
            If Chk_0500.Checked Then
                mxe = max
            End If

            Dim len As Long = 0
            Dim time As Double = 0
            ' len rounds the record duration Int(ws*tim) up to a multiple of 10 s. For example,
            ' 4000 samples at 0.01 s give 40 s and len 40, 40.5 s truncates to 40, and 41 s gives
            ' 50. Durations under 1 s or over 3600 s leave len at 0, and then nothing is drawn.
            For i = 0 To 3600 Step 10
                If (Int(twav.ws * twav.tim) <= i) Then
                    len = i
                    Exit For
                End If
            Next i

            If len <> 0 Then
                Dim dotx As Double
                Dim doty As Double
                Dim totx As Double
                Dim toty As Double

                Dim ax As Double
                Dim ay As Double
                ' len seconds span 800 px from x 14, and ±mxe spans ±150 px about the zero line at
                ' y 159, with positive values upward. With len 40 and mxe 400, dotx is 20 and doty
                ' is 0.375. A sample at index 100 with tim 0.01 and a value of 200 gal lands at x
                ' 34, y 84.
                dotx = 800 / len
                doty = 150 / mxe
                totx = 14
                toty = 159

                Dim x1 As Integer
                Dim x2 As Integer
                Dim y1 As Integer
                Dim y2 As Integer

                ' Each segment joins sample i to i+1, so the loops stop at ws-2. The red filtered
                ' trace is drawn after the gray raw one, so it lies on top where they overlap.
                If FILTER_SW Then
                    P1.Color = System.Drawing.Color.Gray
                    For i = 0 To twav.ws - 2
                        x1 = totx + dotx * (i * twav.tim)
                        x2 = totx + dotx * ((i + 1) * twav.tim)
                        y1 = toty - doty * twav.dat(i)
                        y2 = toty - doty * twav.dat(i + 1)
                        g.DrawLine(P1, x1, y1, x2, y2) '+
                    Next i

                    P1.Color = System.Drawing.Color.Red
                    For i = 0 To twav.ws - 2
                        x1 = totx + dotx * (i * twav.tim)
                        x2 = totx + dotx * ((i + 1) * twav.tim)
                        y1 = toty - doty * twav.dat2(i)
                        y2 = toty - doty * twav.dat2(i + 1)
                        g.DrawLine(P1, x1, y1, x2, y2) '+
                    Next i
                Else
                    P1.Color = System.Drawing.Color.Black
                    For i = 0 To twav.ws - 2
                        x1 = totx + dotx * (i * twav.tim)
                        x2 = totx + dotx * ((i + 1) * twav.tim)
                        y1 = toty - doty * twav.dat(i)
                        y2 = toty - doty * twav.dat(i + 1)
                        g.DrawLine(P1, x1, y1, x2, y2) '+
                    Next i
                End If
                ' The printed peaks come from twav's own max fields, not from the max found above.
                g.DrawString("最大加速度 " & (Format(twav.max_wav, "####0.000")) & "gal", f, Brushes.Black, 670, 10)
                ' An empty format string gives the value's general formatting.
                g.DrawString("      時間 " & (Format(twav.max_tim, "")) & "sec", f, Brushes.Black, 670, 24)
                If FILTER_SW Then
                    g.DrawString("最大加速度 " & (Format(twav.fil_max_wav, "####0.000")) & "gal", f, Brushes.Red, 670, 38)
                End If

                Pic_出力地震波.Refresh()
            End If
        End If
        P1.Dispose()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the time and acceleration axes, ticks and unit labels on a Gainsboro panel, repeating
    ''' the waveform routine's derivation of mxe and length. Tick positions therefore follow the
    ''' same scale as the trace. Here a manual scale takes the absolute value of Txt_0503 and has no
    ''' 10 gal cut-off.
    ''' </summary>
    Private Sub myPainting_出力地震波軸値(ByVal g As Graphics)
        Dim XM As PointF
        Dim YM As PointF
        Dim p As Point()
        Dim j As Integer

        '描画用のペンを作成する()
        Dim P1 As System.Drawing.Pen

        P1 = New System.Drawing.Pen(System.Drawing.Color.Black)
        If (twav.ws <> 0) Then
            g.Clear(Color.Gainsboro)
            Pic_出力地震波軸値.Refresh()

            Dim max As Integer = 0
            Dim mxe As Double = 0
            If Chk_0500.Checked Then
                max = Math.Abs(Val(Txt_0503.Text))
            Else
                For j = 0 To twav.ws - 1
                    If max < Math.Abs(twav.dat(j)) Then
                        max = Math.Abs(twav.dat(j))
                    End If
                Next
                If FILTER_SW Then
                    For j = 0 To twav.ws - 1
                        If max < Math.Abs(twav.dat2(j)) Then
                            max = Math.Abs(twav.dat2(j))
                        End If
                    Next
                End If
            End If
            For i As Integer = 0 To 10000 Step 100
                If (i * 1.0) >= max Then
                    mxe = i * 1.0
                    Exit For
                End If
            Next i
            If max >= 2000 Then
                For i As Integer = 0 To 10000 Step 1000
                    If (i * 1.0) >= max Then
                        mxe = i * 1.0
                        Exit For
                    End If
                Next i
            End If
            If Chk_0500.Checked Then
                mxe = max
            End If

            Dim wavLen As Long = 0
            For i As Integer = 0 To 3600 Step 10
                If (Int(twav.ws * twav.tim) <= i) Then
                    wavLen = i
                    Exit For
                End If
            Next i

            '軸の描画

            Dim dotx As Double
            Dim doty As Double
            Dim totx As Double
            Dim toty As Double

            Dim ax As Double
            Dim ay As Double
            ' The scale factors are computed before the check below. Drawing goes ahead only when
            ' both wavLen and Int(mxe) are nonzero.
            dotx = 800 / wavLen
            doty = 150 / Int(mxe)
            ' The time axis runs along y 356 from x 67 for 800 px, the same width as the trace.
            ' The tick for second i sits at 67+dotx*i, so wavLen 40 gives ticks at 67, 267, 467,
            ' 667 and 867.
            totx = 67
            toty = 356

            Dim x1 As Integer
            Dim y1 As Integer


            If wavLen <> 0 AndAlso Int(mxe) <> 0 Then
                Dim f As New Font("ＭＳ ゴシック", 9)

                g.DrawLine(P1, 67, 356, 867, 356)
                For i As Integer = 0 To wavLen Step 10
                    x1 = totx + dotx * i
                    y1 = toty
                    g.DrawLine(P1, x1, y1, x1, y1 + 6)
                    ay = Len(Format(i, "###0"))
                    ' Each label is left-padded to 5 characters and shifted 26 px left, so numbers
                    ' of different lengths end at about the same place under their tick.
                    g.DrawString(Space(5 - Len(Format(i, "###0"))) & i.ToString, f, Brushes.Black, x1 - 26, y1 + 8)
                Next


                Dim st As Integer
                ' The tick step depends on the full scale. mxe 200 gives 50 (0, 50, ... 200), 300
                ' and 800 give 100, and 3000 gives 1000. Values between 400 and 2000 fall to the
                ' final branch and also use 100.
                If Int(mxe) <= 200 Then
                    st = 50
                ElseIf Int(mxe) <= 400 Then
                    st = 100
                ElseIf Int(mxe) >= 2000 Then
                    st = 1000
                Else
                    st = 100
                End If

                Dim time As Double = 0
                totx = 50
                toty = 194
                ' The gal axis at x 50 spans y 44 to 344, which is 150 px either side of the zero
                ' line at y 194, the same span doty maps ±mxe onto.
                g.DrawLine(P1, 50, 44, 50, 344)
                Dim s As String
                ' Positive ticks run upward from 0. The top tick is the largest multiple of st not
                ' above Int(mxe), so a manual scale of 350 gets ticks up to 300 only.
                For i As Integer = Int(0) To Int(mxe) Step st
                    x1 = totx
                    y1 = toty - doty * i
                    g.DrawLine(P1, x1, y1, x1 - 6, y1)
                    ay = Len(Format(i, "####0"))
                    s = Space(6 - Len(Format(i, "####0"))) & i.ToString
                    g.DrawString(s, f, Brushes.Black, x1 - 45, y1 - 5)
                Next
                ' The negative ticks mirror the positive ones downward, and the 0 tick is drawn a
                ' second time in the same place.
                For i As Integer = Int(0) To Int(-mxe) Step -st
                    x1 = totx
                    y1 = toty - doty * i
                    g.DrawLine(P1, x1, y1, x1 - 6, y1)
                    ay = Len(Format(i, "####0"))
                    s = Space(6 - Len(Format(i, "####0"))) & i.ToString
                    g.DrawString(s, f, Brushes.Black, x1 - 45, y1 - 5)
                Next


                ' x1 is still 50 from the tick loops, so "(gal)" lands at x 15 above the axis.
                g.DrawString("(gal)", f, Brushes.Black, x1 - 35, 23)
                g.DrawString("(秒)", f, Brushes.Black, 874, 364)

                Pic_出力地震波軸値.Refresh()
                f.Dispose()
            End If
        End If
        P1.Dispose()
    End Sub

    ''' <summary>
    ''' Copies every row of AeC_GRID4 into the selected slot, sets the slot's count and AG4_cnt to
    ''' the grid's row count, and redraws the material chart. Empty or non-numeric cells become 0
    ''' through Val.
    ''' </summary>
    Private Sub AeC_GRID4_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AeC_GRID4.CellEndEdit
        'ｸﾞﾘｯﾄﾞに数値を書き込む場合に使用する()
        Dim gno As Integer
        Dim i As Integer

        ' The slot comes from the radio buttons, and a later checked button overrides an earlier
        ' one. If none is checked, gno stays 0.
        If Opt_0201.Checked Then gno = 0
        If Opt_0202.Checked Then gno = 1
        If Opt_0203.Checked Then gno = 2
        If Opt_0204.Checked Then gno = 3
        If Opt_0205.Checked Then gno = 4
        If Opt_0206.Checked Then gno = 5
        If Opt_0207.Checked Then gno = 6
        If Opt_0208.Checked Then gno = 7
        If Opt_0209.Checked Then gno = 8
        If Opt_0210.Checked Then gno = 9

        For i = 0 To AeC_GRID4.AEC_RowCount - 1
            doms(gno).hz(i) = Val(AeC_GRID4.Rows(i).Cells(0).Value)
            doms(gno).st(i) = Val(AeC_GRID4.Rows(i).Cells(1).Value)
            doms(gno).gt(i) = Val(AeC_GRID4.Rows(i).Cells(2).Value)
        Next
        doms(gno).ms = AeC_GRID4.AEC_RowCount
        AG4_cnt = AeC_GRID4.AEC_RowCount
        ' The chart is drawn straight into the picture box's Image bitmap rather than through a
        ' Paint event.
        Dim g As Graphics = Graphics.FromImage(Pic_材料特性.Image)
        myPainting_材料特性(g)
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Title boxes Txt_0220..Txt_0229 map to doms(0)..doms(9). Each label is numbered slot+3, so
    ''' Txt_0224 sets doms(4).title and shows "7：" before the text.
    ''' </summary>
    Private Sub Txt_0220_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_0220.TextChanged, Txt_0221.TextChanged, Txt_0222.TextChanged, Txt_0223.TextChanged, Txt_0224.TextChanged, Txt_0225.TextChanged, Txt_0226.TextChanged, Txt_0227.TextChanged, Txt_0228.TextChanged, Txt_0229.TextChanged
        If sender Is Txt_0220 Then
            doms(0).title = Txt_0220.Text
            Lbl_0201.Text = "3：" & Txt_0220.Text
        End If
        If sender Is Txt_0221 Then
            doms(1).title = Txt_0221.Text
            Lbl_0202.Text = "4：" & Txt_0221.Text
        End If
        If sender Is Txt_0222 Then
            doms(2).title = Txt_0222.Text
            Lbl_0203.Text = "5：" & Txt_0222.Text
        End If
        If sender Is Txt_0223 Then
            doms(3).title = Txt_0223.Text
            Lbl_0204.Text = "6：" & Txt_0223.Text
        End If
        If sender Is Txt_0224 Then
            doms(4).title = Txt_0224.Text
            Lbl_0205.Text = "7：" & Txt_0224.Text
        End If
        If sender Is Txt_0225 Then
            doms(5).title = Txt_0225.Text
            Lbl_0206.Text = "8：" & Txt_0225.Text
        End If
        If sender Is Txt_0226 Then
            doms(6).title = Txt_0226.Text
            Lbl_0207.Text = "9：" & Txt_0226.Text
        End If
        If sender Is Txt_0227 Then
            doms(7).title = Txt_0227.Text
            Lbl_0208.Text = "10：" & Txt_0227.Text
        End If
        If sender Is Txt_0228 Then
            doms(8).title = Txt_0228.Text
            Lbl_0209.Text = "11：" & Txt_0228.Text
        End If
        If sender Is Txt_0229 Then
            doms(9).title = Txt_0229.Text
            Lbl_0210.Text = "12：" & Txt_0229.Text
        End If
    End Sub

    Private Sub AeC_GRID3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AeC_GRID3.CellClick
        Dim pt As Point = AeC_GRID3.CurrentCellAddress

        ' Clicking column 5 swaps in Gpb_0201, and column 4 swaps back to Gpb_0200. Other columns
        ' leave both group boxes as they are.
        If pt.X = 5 Then
            Gpb_0200.Visible = False
            Gpb_0201.Visible = True
        End If
        If pt.X = 4 Then
            Gpb_0200.Visible = True
            Gpb_0201.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Saves the selected slot's title and rows as a Shift_JIS CSV file chosen in a save dialog.
    ''' </summary>
    Private Sub Btn_0201_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0201.Click
        Dim gno As Integer
        Dim FileName As String
        Dim cnt As Integer

        ' The working directory is set to DYN_PATH before the dialog and set back after it, and
        ' also on the L0 exit.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        '保存場所を指定する
        On Error GoTo L0
        ' The first save or load in a session starts in the GH_DATA folder under DYN_PATH.
        If GH_path = "" Then
            GH_path = DYN_PATH & "\GH_DATA"
        End If

        ' The suggested file name is the slot's title text plus ".csv".
        If Opt_0201.Checked Then SaveFileDialog2.FileName = (Txt_0220.Text + ".csv")
        If Opt_0202.Checked Then SaveFileDialog2.FileName = (Txt_0221.Text + ".csv")
        If Opt_0203.Checked Then SaveFileDialog2.FileName = (Txt_0222.Text + ".csv")
        If Opt_0204.Checked Then SaveFileDialog2.FileName = (Txt_0223.Text + ".csv")
        If Opt_0205.Checked Then SaveFileDialog2.FileName = (Txt_0224.Text + ".csv")
        If Opt_0206.Checked Then SaveFileDialog2.FileName = (Txt_0225.Text + ".csv")
        If Opt_0207.Checked Then SaveFileDialog2.FileName = (Txt_0226.Text + ".csv")
        If Opt_0208.Checked Then SaveFileDialog2.FileName = (Txt_0227.Text + ".csv")
        If Opt_0209.Checked Then SaveFileDialog2.FileName = (Txt_0228.Text + ".csv")
        If Opt_0210.Checked Then SaveFileDialog2.FileName = (Txt_0229.Text + ".csv")

        FileName = SaveFileDialog2.FileName

        If Opt_0201.Checked Then gno = 0
        If Opt_0202.Checked Then gno = 1
        If Opt_0203.Checked Then gno = 2
        If Opt_0204.Checked Then gno = 3
        If Opt_0205.Checked Then gno = 4
        If Opt_0206.Checked Then gno = 5
        If Opt_0207.Checked Then gno = 6
        If Opt_0208.Checked Then gno = 7
        If Opt_0209.Checked Then gno = 8
        If Opt_0210.Checked Then gno = 9

        SaveFileDialog2.InitialDirectory = GH_path
        SaveFileDialog2.Filter = "材料特性ﾃﾞｰﾀ (*.csv)|*.csv"

        ' Cancelling leaves GH_path and the file untouched.
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' The chosen folder becomes the starting folder for the next save or load.
        GH_path = IO.Path.GetDirectoryName(SaveFileDialog2.FileName)

        ' From here a failure shows an error box and closes the writer. Errors before this point
        ' go to L0 and return silently.
        On Error GoTo L1

        Dim d2 As IO.StreamWriter
        ' Passing False overwrites an existing file instead of appending to it.
        d2 = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog2.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
        ' The file layout is a quoted title line, a line with the row count ms, then ms lines of
        ' "hz,st,gt" with 6, 3 and 3 decimals, e.g. "0.500000,12.345,0.020". The load handler
        ' reads this layout back.
        d2.WriteLine("""" + doms(gno).title.ToString + """")
        d2.WriteLine(doms(gno).ms)
        For i = 0 To doms(gno).ms - 1
            d2.WriteLine(doms(gno).hz(i).ToString("f6") + "," + doms(gno).st(i).ToString("f3") + "," + doms(gno).gt(i).ToString("f3"))
        Next i
        d2.Close()

        MsgBox(SaveFileDialog2.FileName + "を作成しました", MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "確認")
        Exit Sub
' Reached only on errors before writing. It restores the working directory and returns without a
' message.
L0:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

L1:
        MsgBox("オリジナルの材料特性ﾌｧｲﾙ(.csv)に書き込み出来ません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        If d2 IsNot Nothing Then d2.Close()

    End Sub

    ''' <summary>
    ''' Loads a CSV in the layout written by Btn_0201_Click into the selected slot, then refreshes
    ''' its title box, the grid and the chart.
    ''' </summary>
    Private Sub Btn_0202_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0202.Click
        Dim gno As Integer

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        '読み込む場所を指定する
        On Error GoTo L0
        If GH_path = "" Then
            GH_path = DYN_PATH & "\GH_DATA"
        End If
        OpenFileDialog2.InitialDirectory = GH_path
        OpenFileDialog2.Filter = "材料特性ﾃﾞｰﾀ (*.csv)|*.csv"
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        GH_path = IO.Path.GetDirectoryName(OpenFileDialog2.FileName)

        On Error GoTo 0
        FreeFile()

        If Opt_0201.Checked Then gno = 0
        If Opt_0202.Checked Then gno = 1
        If Opt_0203.Checked Then gno = 2
        If Opt_0204.Checked Then gno = 3
        If Opt_0205.Checked Then gno = 4
        If Opt_0206.Checked Then gno = 5
        If Opt_0207.Checked Then gno = 6
        If Opt_0208.Checked Then gno = 7
        If Opt_0209.Checked Then gno = 8
        If Opt_0210.Checked Then gno = 9

        On Error GoTo L1
        Dim d2 As IO.StreamReader
        d2 = My.Computer.FileSystem.OpenTextFileReader(OpenFileDialog2.FileName, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim l As String = d2.ReadLine()
        ' Trim strips the quotes that the save wrote around the title.
        doms(gno).title = l.Trim(""""c)
        l = d2.ReadLine()
        ' If the file holds fewer than ms data lines, or a line has fewer than three fields,
        ' reading fails and control jumps to L1. By then the slot's title, count and earlier rows
        ' have already been overwritten.
        doms(gno).ms = Val(l)

        Dim ss() As String

        For i = 0 To doms(gno).ms - 1
            l = d2.ReadLine()
            ss = l.Split(",")
            doms(gno).hz(i) = Val(ss(0))
            doms(gno).st(i) = Val(ss(1))
            doms(gno).gt(i) = Val(ss(2))
        Next i
        d2.Close()

        ' Errors after the file is read, such as while filling the grid, are no longer sent to L1.
        On Error GoTo 0

        ' Setting the title box raises its TextChanged handler, which writes the title back into
        ' doms and updates the slot's label.
        If Opt_0201.Checked Then Txt_0220.Text = doms(gno).title
        If Opt_0202.Checked Then Txt_0221.Text = doms(gno).title
        If Opt_0203.Checked Then Txt_0222.Text = doms(gno).title
        If Opt_0204.Checked Then Txt_0223.Text = doms(gno).title
        If Opt_0205.Checked Then Txt_0224.Text = doms(gno).title
        If Opt_0206.Checked Then Txt_0225.Text = doms(gno).title
        If Opt_0207.Checked Then Txt_0226.Text = doms(gno).title
        If Opt_0208.Checked Then Txt_0227.Text = doms(gno).title
        If Opt_0209.Checked Then Txt_0228.Text = doms(gno).title
        If Opt_0210.Checked Then Txt_0229.Text = doms(gno).title

        ' The grid cells use the same precision as the save format.
        For i = 0 To doms(gno).ms - 1
            AeC_GRID4.Rows(i).HeaderCell.Value = CStr(i + 1)
            AeC_GRID4.Rows(i).Cells(0).Value = Format(doms(gno).hz(i), "##0.000000")
            AeC_GRID4.Rows(i).Cells(1).Value = Format(doms(gno).st(i), "##0.000")
            AeC_GRID4.Rows(i).Cells(2).Value = Format(doms(gno).gt(i), "##0.000")
        Next

        ' Rows from ms to 99 are blanked so that no rows from a previous table remain. This
        ' indexing expects the grid to have at least 100 rows.
        For i = doms(gno).ms To 99
            AeC_GRID4.Rows(i).HeaderCell.Value = ""
            AeC_GRID4.Rows(i).Cells(0).Value = ""
            AeC_GRID4.Rows(i).Cells(1).Value = ""
            AeC_GRID4.Rows(i).Cells(2).Value = ""
        Next

        ' The row count is set before the chart is redrawn and AG4_cnt is updated, so both see the
        ' new table length.
        AeC_GRID4.AEC_RowCount = doms(gno).ms
        AeC_GRID4.Set_GridofCellEditData()
        AeC_GRID4.EndEdit()

        Dim g As Graphics = Graphics.FromImage(Pic_材料特性.Image)
        myPainting_材料特性(g)
        g.Dispose()
        AG4_cnt = AeC_GRID4.AEC_RowCount

        MsgBox(doms(gno).title + " を読み込みました", MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "確認")
        Exit Sub
L0:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

L1:
        MsgBox("オリジナルの材料特性ﾌｧｲﾙ(.csv)を読み込み出来ません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        If d2 IsNot Nothing Then d2.Close()

    End Sub

    ''' <summary>
    ''' Focusing a title box checks its slot's radio button, so grid edits, save and load act on the
    ''' slot whose title is being edited.
    ''' </summary>
    Private Sub Txt_0220_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_0220.GotFocus, Txt_0221.GotFocus, Txt_0222.GotFocus, Txt_0223.GotFocus, Txt_0224.GotFocus, Txt_0225.GotFocus, Txt_0226.GotFocus, Txt_0227.GotFocus, Txt_0228.GotFocus, Txt_0229.GotFocus
        If sender Is Txt_0220 Then Opt_0201.Checked = True
        If sender Is Txt_0221 Then Opt_0202.Checked = True
        If sender Is Txt_0222 Then Opt_0203.Checked = True
        If sender Is Txt_0223 Then Opt_0204.Checked = True
        If sender Is Txt_0224 Then Opt_0205.Checked = True
        If sender Is Txt_0225 Then Opt_0206.Checked = True
        If sender Is Txt_0226 Then Opt_0207.Checked = True
        If sender Is Txt_0227 Then Opt_0208.Checked = True
        If sender Is Txt_0228 Then Opt_0209.Checked = True
        If sender Is Txt_0229 Then Opt_0210.Checked = True
    End Sub

End Class
