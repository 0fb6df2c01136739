' Shows the dwav_F waveform in two picture boxes, one for the trace and one for its axes, and lets
' the user rescale it to a chosen peak. Load builds the backing bitmaps and fills the text boxes
' from dwav_F and FLIP_WAVE. It colours each FLIP_WAVE value light blue when it matches the
' current waveform or light red when it differs. Any mismatch shows Label1 and copies its
' visibility into FLIP_WAV_ERR. The checkbox and the peak text box write max_sw and max back into
' dwav_F, redraw both pictures and re-run the same check. OK validates the peak before closing.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Public Class Dialog3
    ''' <summary>
    ''' Backing bitmaps for the two picture boxes, created in Load at each box's size. The painters
    ''' draw into them through Graphics.FromImage, so they must exist before any handler redraws.
    ''' </summary>
    Dim bmap_加速度時刻歴 As Bitmap
    Dim bmap_加速度時刻歴軸値 As Bitmap
    ''' <summary>
    ''' Result of FLIP_mode_check, cached at load. When it is False, the count and interval are
    ''' shown as 未定義 and never raise the warning.
    ''' </summary>
    Dim FLIP_mode As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Val reads leading digits only, so non-numeric text counts as 0 and passes this sign
        ' check; the small tolerance lets "-0.000" through.
        If Val(Me.TextBox3.Text) < -0.0000001 Then
            MsgBox("波形の最大値は絶対値で設定します。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "注意")
        ElseIf Me.CheckBox1.Checked And Math.Abs(Math.Abs(Val(Me.TextBox3.Text)) - dwav_F.max) >= 0.001 Then
            MsgBox("波形の最大値は0より大きく2500未満で設定します。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "注意")
        Else

            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bitmaps and FLIP_mode are set before the text box and checkbox are filled. Assigning
        ' TextBox3.Text or CheckBox1.Checked raises their change handlers when the value differs,
        ' and those handlers paint through the picture boxes' images and read FLIP_mode.
        bmap_加速度時刻歴 = New Bitmap(Pic_加速度時刻歴.Size.Width, Pic_加速度時刻歴.Size.Height)
        Pic_加速度時刻歴.Image = bmap_加速度時刻歴
        bmap_加速度時刻歴軸値 = New Bitmap(Pic_加速度時刻歴軸値.Size.Width, Pic_加速度時刻歴軸値.Size.Height)
        Pic_加速度時刻歴軸値.Image = bmap_加速度時刻歴軸値
        FLIP_mode = FLIP_mode_check()
        ' Through TextChanged, this rounded text can replace max with its three-decimal value when
        ' max lies between 0 and 2500.
        Me.TextBox3.Text = Format(dwav_F.max, "0.000")
        If dwav_F.max_sw = 1 Then
            Me.CheckBox1.Checked = True
        Else
            Me.CheckBox1.Checked = False
        End If
        Me.TextBox3.Enabled = Me.CheckBox1.Checked
        Me.TextBox2.Text = Format(FLIP_WAVE(0), "")
        If FLIP_mode Then
            Me.TextBox1.Text = Format(FLIP_WAVE(1), "0")
            Me.TextBox4.Text = Format(FLIP_WAVE(2), "0.000")
        Else
            Me.TextBox1.Text = "未定義"
            Me.TextBox4.Text = "未定義"
        End If
        Label1.Visible = False
        ' QBColor 9 (light blue) marks a value that agrees with the loaded waveform. QBColor 12
        ' (light red) below marks a mismatch and also shows Label1.
        TextBox2.ForeColor = ColorTranslator.FromOle(QBColor(9))
        TextBox1.ForeColor = ColorTranslator.FromOle(QBColor(9))
        TextBox4.ForeColor = ColorTranslator.FromOle(QBColor(9))
        If FLIP_mode Then
            If FLIP_WAVE(1) <> dcnt_F.ws Then
                TextBox1.ForeColor = ColorTranslator.FromOle(QBColor(12))
                TextBox1.Refresh()
                Label1.Visible = True
            End If
        End If
        ' With rescaling off, the stored peak must equal |max_wav| exactly. With it on, it must be
        ' within 0.0001 of the target max.
        If dwav_F.max_sw = 0 Then
            If FLIP_WAVE(0) <> Math.Abs(dwav_F.max_wav) Then
                TextBox2.ForeColor = Color.Red
                TextBox2.Refresh()
                Label1.Visible = True
            End If
        Else
            If Not (Math.Abs(Math.Abs(FLIP_WAVE(0)) - Math.Abs(dwav_F.max)) < 0.0001) Then
                TextBox2.ForeColor = ColorTranslator.FromOle(QBColor(12))
                TextBox2.Refresh()
                Label1.Visible = True
            End If
        End If
        If FLIP_mode Then
            If FLIP_WAVE(2) <> dwav_F.tim Then
                TextBox4.ForeColor = ColorTranslator.FromOle(QBColor(12))
                TextBox4.Refresh()
                Label1.Visible = True
            End If
        End If
        ' FLIP_WAV_ERR carries the warning state out of the dialog, and each handler below that
        ' changes Label1 also rewrites it.
        FLIP_WAV_ERR = Label1.Visible
        Dim g As Graphics = Graphics.FromImage(Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(g)
        g.Dispose()

        g = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(g)
        g.Dispose()

    End Sub
    ''' <summary>
    ''' Draws each pair of consecutive samples as a line from (5 + sx·t, 120 − sy·value·zz), so the
    ''' baseline sits at y 120 and ±yy_gmax maps to ±115 px. Fewer than two samples leave a blank
    ''' white image.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴(ByVal g As Graphics)
        Dim ii As Integer
        Dim yy_gmax As Double
        Dim ymax As Integer
        Dim zz, sy, sx, tx, ty As Double
        Dim tt As Long
        Dim x1, x2, y1, y2 As Integer
        Dim max_rx As Single
        Dim max_ry As Single

        Dim myPen As Pen = New Pen(Drawing.Color.Black)
        Dim fn1 As Font = New Font("ＭＳ ゴシック", 9)

        g.Clear(Color.White)
        Me.Pic_加速度時刻歴.Refresh()
        If dcnt_F.ws <= 1 Then
            myPen.Dispose() : fn1.Dispose()
            Exit Sub
        End If
        ' ymax is an Integer, so the peak |sample| is rounded on assignment.
        ymax = 0 : yy_gmax = 0.0
        For ii = 0 To dcnt_F.ws - 1
            If ymax < Math.Abs(dwav_F.dat(ii)) Then ymax = Math.Abs(dwav_F.dat(ii))
        Next ii
        zz = 1.0
        ' zz stretches every sample so that the largest becomes max. For example, a peak of 250
        ' with max 500 gives zz 2 and ymax 500.
        If dwav_F.max_sw = 1 Then
            If ymax <> 0 Then zz = dwav_F.max / ymax
            ymax = dwav_F.max
        End If
        ' yy_gmax is the first multiple of 100 strictly above ymax, or of 1000 once ymax reaches
        ' 2000. For example, 345 gives 400 and 2345 gives 3000, so the trace stays inside the ±115
        ' px band.
        For ii = 0 To 10000 Step 100
            If ii * 1.0 > ymax Then
                yy_gmax = ii * 1.0
                Exit For
            End If
        Next
        If ymax >= 2000 Then
            For ii = 0 To 10000 Step 1000
                If ii * 1.0 > ymax Then
                    yy_gmax = ii * 1.0
                    Exit For
                End If
            Next
        End If
        ' tt is the record length ws·tim, truncated to whole seconds and rounded up to a multiple
        ' of 10. For example, 2000 samples at 0.01 s give 20. Lengths over 3600 s leave tt at 0
        ' and nothing is drawn.
        tt = 0
        For ii = 0 To 3600 Step 10
            If Int(dcnt_F.ws * dwav_F.tim) <= ii Then
                tt = ii
                Exit For
            End If
        Next
        If tt <> 0 Then
            lbl_title.Text = dwav_F.title
            '======== scale
            sx = 680 / tt
            ' sx fits tt seconds into 680 px, and sy fits yy_gmax into 115 px.
            sy = 115 / yy_gmax
            tx = 5
            ty = 120
            myPen.Color = Drawing.Color.Black
            For ii = 0 To dcnt_F.ws - 2
                x1 = CInt(tx + sx * (ii * dwav_F.tim))
                x2 = CInt(tx + sx * ((ii + 1) * dwav_F.tim))
                y1 = CInt(ty - sy * dwav_F.dat(ii) * zz)
                y2 = CInt(ty - sy * dwav_F.dat(ii + 1) * zz)

                g.DrawLine(myPen, x1, y1, x2, y2)
            Next
            ' The summary text at x 550 uses the unscaled max_wav, max_tim, ws and tim.
            g.DrawString("最大加速度 " + Format(dwav_F.max_wav, "####0.000") + "gal", fn1, Brushes.Black, 550, 10)
            g.DrawString("      時間 " + Format(dwav_F.max_tim, "") + "sec", fn1, Brushes.Black, 550, 24)
            g.DrawString("  データ数 " + Format(dcnt_F.ws, "") + "個", fn1, Brushes.Black, 550, 38)
            g.DrawString("      間隔 " + Format(dwav_F.tim, "") + "sec", fn1, Brushes.Black, 550, 52)
            If dwav_F.max_sw = 1 Then
                Dim max_ss As String = Format(Val(dwav_F.max), "")
                If InStr(1, max_ss, ".") = 0 Or (Len(max_ss) - InStr(1, max_ss, ".")) < 3 Then
                    max_ss = Format(Val(dwav_F.max), "0.000")
                End If
                ' The target max is held as a magnitude, so the sign of the original peak is added
                ' back in the label.
                If dwav_F.max_wav < 0.0 Then
                    g.DrawString("変換最大値 -" + Format(dwav_F.max, "####0.000") + "gal", fn1, Brushes.Red, 550, 66)
                Else
                    g.DrawString("変換最大値 " + Format(dwav_F.max, "####0.000") + "gal", fn1, Brushes.Red, 550, 66)
                End If
            End If
            Me.Pic_加速度時刻歴.Refresh()
        End If
        myPen.Dispose() : fn1.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the frame, ticks and labels for the second picture. It recomputes yy_gmax and tt
    ''' exactly as the trace painter does, and its plot area starts at x 73 and is centred on y 147.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴軸値(ByVal g As Graphics)
        Dim ii As Integer
        Dim yy_gmax As Double
        Dim ymax As Integer
        Dim yy As String
        Dim zz, sy, sx, tx, ty As Double
        Dim tt As Long
        Dim x1, x2, y1, y2 As Integer
        Dim myPen As Pen = New Pen(Drawing.Color.Black)
        Dim myPen2 As Pen = New Pen(Drawing.Color.Red)
        Dim fn1 As Font
        Dim ix, iy As Integer
        ' Grey background with a one-pixel border over 0–775 by 0–309.
        g.Clear(Color.Gainsboro)
        g.DrawLine(myPen, CInt(0), CInt(0), CInt(775), CInt(0))
        g.DrawLine(myPen, CInt(775), CInt(0), CInt(775), CInt(309))
        g.DrawLine(myPen, CInt(775), CInt(309), CInt(0), CInt(309))
        g.DrawLine(myPen, CInt(0), CInt(309), CInt(0), CInt(0))
        Me.Pic_加速度時刻歴軸値.Refresh()
        If dcnt_F.ws <= 1 Then
            myPen.Dispose() : myPen2.Dispose()
            Exit Sub
        End If
        ymax = 0 : yy_gmax = 0.0
        For ii = 0 To dcnt_F.ws - 1
            If ymax < Math.Abs(dwav_F.dat(ii)) Then ymax = Math.Abs(dwav_F.dat(ii))
        Next ii
        zz = 1.0
        If dwav_F.max_sw = 1 Then
            zz = dwav_F.max / ymax
            ymax = dwav_F.max
        End If
        For ii = 0 To 10000 Step 100
            If ii * 1.0 > ymax Then
                yy_gmax = ii * 1.0
                Exit For
            End If
        Next
        If ymax >= 2000 Then
            For ii = 0 To 10000 Step 1000
                If ii * 1.0 > ymax Then
                    yy_gmax = ii * 1.0
                    Exit For
                End If
            Next

        End If
        tt = 0
        For ii = 0 To 3600 Step 10
            If Int(dcnt_F.ws * dwav_F.tim) <= ii Then
                tt = ii
                Exit For
            End If
        Next

        '======== scale
        sx = 680 / tt
        sy = 115 / yy_gmax
        tx = 65
        ty = 65 + 204
        ' With tt at 0, only the frame remains.
        If (tt = 0) Then
            myPen.Dispose() : myPen2.Dispose()
            Exit Sub
        End If
        fn1 = New Font("ＭＳ ゴシック", 9)
        ' X ticks fall every 10 s at 73 + sx·s. Each label is left-padded to five characters and
        ' drawn below the tick at y 269.
        For ii = 0 To tt Step 10
            ix = CInt(73 + sx * ii)
            x2 = CInt(73 + sx * ii)
            y1 = CInt(ty)
            y2 = CInt(ty + 7)
            g.DrawLine(myPen, ix, y1, x2, y2)
            g.DrawString(Space(5 - Len(Format(ii, "###0"))) + ii.ToString, fn1, Brushes.Black, ix - 26, y2 + 2)
        Next
        g.DrawString("(秒)", fn1, Brushes.Black, 745, y2 + 14)
        Dim nd As Integer
        Dim ndx As Integer
        ' The Y tick step is 50 up to 200, 1000 from 2000, and otherwise 100. For example, yy_gmax
        ' 400 gives ticks at ±100…±400, with 400 at y 147 − 115 = 32 and −400 at 262, the ends of
        ' the vertical axis drawn below.
        If (Int(yy_gmax) <= 200) Then
            nd = 50
        Else
            If (Int(yy_gmax) <= 400) Then
                nd = 100
            Else
                If (Int(yy_gmax) >= 2000) Then
                    nd = 1000
                Else
                    nd = 100
                End If
            End If
        End If
        For ii = 0 To Int(yy_gmax) Step nd
            ix = CInt(tx)
            x2 = CInt(tx - 7)
            y1 = CInt(65 + 82 - sy * ii)
            y2 = y1
            g.DrawLine(myPen, ix, y1, x2, y2)
            yy = Space(5 - Len(Format(ii, "####0"))) + ii.ToString
            g.DrawString(yy, fn1, Brushes.Black, x2 - 34, y2 - 5)
        Next ii
        ' The same ticks, mirrored below the centre line.
        For ii = 0 To Int(-yy_gmax) Step -nd
            ix = CInt(tx)
            x2 = CInt(tx - 7)
            y1 = CInt(65 + 82 - sy * ii)
            y2 = y1
            g.DrawLine(myPen, ix, y1, x2, y2)
            yy = Space(5 - Len(Format(ii, "####0"))) + ii.ToString
            g.DrawString(yy, fn1, Brushes.Black, x2 - 34, y2 - 5)
        Next ii
        ' ix still holds tx (65) from the tick loops, which always run at least once, for 0.
        g.DrawString("(gal)", fn1, Brushes.Black, ix - 35, 13)

        ' The vertical axis spans y 32–262, which is ±115 px about 147. The horizontal axis runs
        ' at y 269 across the 680 px time span.
        g.DrawLine(myPen, 65, 32, 65, 65 + 197)
        g.DrawLine(myPen, 73, 269, 73 + 680, 69 + 200)
        Me.Pic_加速度時刻歴軸値.Refresh()
        myPen.Dispose() : myPen2.Dispose() : fn1.Dispose()

    End Sub

    ''' <summary>
    ''' Writes max_sw from the checkbox. When turning rescaling on, it takes max from the text box
    ''' as a magnitude without TextChanged's 0–2500 range check. It then redraws and compares
    ''' FLIP_WAVE(0) with max or max_wav.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Me.CheckBox1.Checked Then
            dwav_F.max_sw = 1
        Else
            dwav_F.max_sw = 0

        End If
        Me.TextBox3.Enabled = Me.CheckBox1.Checked
        Me.Label5.Enabled = Me.CheckBox1.Checked
        If dwav_F.max_sw = 1 Then dwav_F.max = Math.Abs(Val(Me.TextBox3.Text))

        Dim g As Graphics
        g = Graphics.FromImage(Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(g)
        g.Dispose()
        If Me.CheckBox1.Checked Then
            If Math.Abs(Math.Abs(FLIP_WAVE(0)) - Math.Abs(dwav_F.max)) < 0.0001 Then
                Me.TextBox2.ForeColor = ColorTranslator.FromOle(QBColor(9))
                Me.Label1.Visible = CountOrIntervalDiffers()
            Else
                Me.TextBox2.ForeColor = ColorTranslator.FromOle(QBColor(12))
                Me.Label1.Visible = True
            End If
        Else
            If Math.Abs(Math.Abs(FLIP_WAVE(0)) - Math.Abs(dwav_F.max_wav)) < 0.0001 Then
                Me.TextBox2.ForeColor = ColorTranslator.FromOle(QBColor(9))
                Me.Label1.Visible = CountOrIntervalDiffers()
            Else
                Me.TextBox2.ForeColor = ColorTranslator.FromOle(QBColor(12))
                Me.Label1.Visible = True
            End If

        End If
        FLIP_WAV_ERR = Me.Label1.Visible
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' Only values strictly between 0 and 2500 are stored and redrawn. The comparison below
        ' runs for any text and uses the signed Val, so a negative entry marks TextBox2 red unless
        ' FLIP_WAVE(0) is the same negative value.
        If Math.Abs(Val(TextBox3.Text)) > 0 And Math.Abs(Val(TextBox3.Text)) < 2500 Then
            dwav_F.max = Math.Abs(Val(TextBox3.Text))
            Dim g As Graphics
            g = Graphics.FromImage(Pic_加速度時刻歴.Image)
            myPainting_加速度時刻歴(g)
            g.Dispose()
            g = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
            myPainting_加速度時刻歴軸値(g)
            g.Dispose()
        End If
        If Math.Abs(FLIP_WAVE(0) - Val(Me.TextBox3.Text)) < 0.0001 Then
            Me.TextBox2.ForeColor = ColorTranslator.FromOle(QBColor(9))
            ' The sample count and interval are rechecked before clearing the warning.
            Me.Label1.Visible = CountOrIntervalDiffers()
        Else
            Me.TextBox2.ForeColor = ColorTranslator.FromOle(QBColor(12))
            Me.Label1.Visible = True
        End If
        FLIP_WAV_ERR = Me.Label1.Visible
    End Sub

    Private Function CountOrIntervalDiffers() As Boolean
        ' Uses exact equality on count and interval, and is always False when FLIP_mode is off.
        Return FLIP_mode AndAlso (FLIP_WAVE(1) <> dcnt_F.ws OrElse FLIP_WAVE(2) <> dwav_F.tim)
    End Function

    Private Sub TextBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseDown
        Dim tx As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Select_Mode makes only the first click after focus select all the text. Later clicks
        ' place the caret until LostFocus clears the flag.
        If Select_Mode = False Then
            tx.SelectAll()
            Select_Mode = True
        End If

    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        Dim tx As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Reformatting raises TextChanged again, so an in-range max ends up as the rounded value;
        ' for example, 123.4567 becomes 123.457.
        tx.Text = Format(Val(tx.Text), "0.000")
        Select_Mode = False
    End Sub
End Class
