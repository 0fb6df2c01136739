' Paints four charts for the form, each split between a plot method that draws grid, frame and
' data and an axis-value method that writes tick labels onto a neighbouring surface. The first is
' a linear scatter chart with fixed zone boundaries and numbered points taken from deki. The
' second is a curve read from flt.csv on a logarithmic x axis, and the last two are log-log curves
' taken from dafs and dacs. Each pair recomputes the same scale from the same constants and text
' boxes, so a changed range or pixel size must be changed in both methods or the labels drift off
' their grid lines. The dacs pair also stores its x range in dinf.sp_min and dinf.sp_max.
Imports System.IO
Imports System.Text.Encoding
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots each calculated point as a 10-pixel circle on a 420 by 420 pixel chart whose x axis
    ''' spans 0 to 600 and y axis 0 to 30. Three fixed polylines divide the chart into zones
    ''' labelled Ⅰ to Ⅳ. Points come from deki(0) to deki(dcnt.cal_ns - 1). A point is drawn only
    ''' when esw is 0, its result field is at least 1 and eki_point returns a positive code, and
    ''' that code picks its colour.
    ''' </summary>
    Private Sub myPainting_液状化予測(ByVal g As Graphics)

        Dim bas_x As Double
        Dim bas_y As Double
        Dim max_x As Double
        Dim max_y As Double
        Dim mat_x As Double
        Dim mat_y As Double
        Dim cvt_x As Integer
        Dim cvt_y As Integer
        Dim dsp_cx As Integer
        Dim dsp_cy As Integer
        Dim dsp_sx As Integer
        Dim dsp_sy As Integer
        Dim dsp_ex As Integer
        Dim dsp_ey As Integer
        Dim pen As New Pen(Color.LightGray)
        Dim i As Integer
        Dim j As Integer

        g.Clear(Color.White)
        Pic_液状化予測.Refresh()

        bas_x = 420
        bas_y = 420
        max_x = 600     '最大値
        max_y = 30
        ' Pixels per data unit are 420 / 600 = 0.7 on x and 420 / 30 = 14 on y, so x 300 lands at
        ' pixel 210. The y axis is flipped so that 0 sits at the bottom, which puts y 10 at 420 -
        ' 140 = 280.
        mat_x = bas_x / max_x
        mat_y = bas_y / max_y
        ' Vertical grid lines for 100 to 500 fall on pixels 70, 140, 210, 280 and 350; 0 and 600
        ' are left to the black frame.
        For dsp_cx = 100 To 500 Step 100
            dsp_cy = bas_y
            cvt_x = dsp_cx * mat_x
            g.DrawLine(pen, cvt_x, 0, cvt_x, dsp_cy)
        Next

        ' Horizontal grid lines for 5 to 25 land on pixels 350, 280, 210, 140 and 70.
        For dsp_cy = 5 To 25 Step 5
            dsp_cx = bas_x
            cvt_y = bas_y - (dsp_cy * mat_y)
            g.DrawLine(pen, 0, cvt_y, dsp_cx, cvt_y)
        Next

        '-----------------------------
        '枠
        '-----------------------------
        pen.Color = Color.Black
        g.DrawLine(pen, 0, 0, 0, 420)
        g.DrawLine(pen, 0, 420, 420, 420)
        g.DrawLine(pen, 420, 420, 420, 0)
        g.DrawLine(pen, 420, 0, 0, 0)


        ' Each boundary segment is given in data units and converted in place. Because the dsp_
        ' variables are Integer, results are rounded, e.g. end point (150, 7) becomes pixel (105,
        ' 322). This first group joins (0,0) to (150,7) to (450,16) and adds a level line at 16
        ' from 300 to 600.
        dsp_sx = 0
        dsp_sy = 0
        dsp_ex = 150
        dsp_ey = 7
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)

        dsp_sx = 150
        dsp_sy = 7
        dsp_ex = 450
        dsp_ey = 16
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)

        dsp_sx = 300
        dsp_sy = 16
        dsp_ex = 600
        dsp_ey = 16
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)


        ' Second boundary: (0,0) to (100,7) to (300,16), then level at 16 out to 600.
        dsp_sx = 0
        dsp_sy = 0
        dsp_ex = 100
        dsp_ey = 7
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)

        dsp_sx = 100
        dsp_sy = 7
        dsp_ex = 300
        dsp_ey = 16
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)

        dsp_sx = 300
        dsp_sy = 16
        dsp_ex = 600
        dsp_ey = 16
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)

        ' Third boundary: (0,0) to (66,7) to (333,25), then level at 25 out to 600; 66 × 0.7 =
        ' 46.2 rounds to pixel 46.
        dsp_sx = 0
        dsp_sy = 0
        dsp_ex = 66
        dsp_ey = 7
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)

        dsp_sx = 66
        dsp_sy = 7
        dsp_ex = 333
        dsp_ey = 25
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)

        dsp_sx = 333
        dsp_sy = 25
        dsp_ex = 600
        dsp_ey = 25
        dsp_sx = dsp_sx * mat_x
        dsp_ex = dsp_ex * mat_x
        dsp_sy = bas_y - dsp_sy * mat_y
        dsp_ey = bas_y - dsp_ey * mat_y
        g.DrawLine(pen, dsp_sx, dsp_sy, dsp_ex, dsp_ey)

        ' Pic_0301 stays hidden unless the second pass below runs, which shows it when dinf.h_eki
        ' is 1.
        Pic_0301.Visible = False

        Dim font As New Font("ＭＳ ゴシック", 9)
        Dim brus As New SolidBrush(Color.Lime)

        ' Zone labels sit at fixed data positions, with DrawString placing each text's top-left
        ' corner there. Ⅰ, Ⅲ and Ⅳ are at x 450 (pixel 315) with y 8, 22 and 28 (pixels 308, 112
        ' and 28). Ⅱ is at x 260, y 12.5, which is pixel (182, 245).
        dsp_cx = (450 * mat_x)
        dsp_cy = bas_y - 8 * mat_y
        g.DrawString("Ⅰ", font, Brushes.Black, dsp_cx, dsp_cy)
        dsp_cy = bas_y - 22 * mat_y
        g.DrawString("Ⅲ", font, Brushes.Black, dsp_cx, dsp_cy)
        dsp_cy = bas_y - 28 * mat_y
        g.DrawString("Ⅳ", font, Brushes.Black, dsp_cx, dsp_cy)

        dsp_cx = (260 * mat_x)
        dsp_cy = bas_y - 12.5 * mat_y
        g.DrawString("Ⅱ", font, Brushes.Black, dsp_cx, dsp_cy)

        '＜支持力係数α＞
        Dim code As Integer
        ' First pass: plots each point at (t_acc, h_nti0), passing i + 1 to eki_point as the
        ' 1-based point number.
        For i = 0 To dcnt.cal_ns - 1
            code = eki_point(i + 1, deki(i).t_acc, deki(i).h_nti0)
            If deki(i).esw = 0 And deki(i).kekka >= 1 And code > 0 Then '支持力係数αと液状化強度比αの交点を求める
                ' Map the code to a QBColor palette index: 1 → 12, 2 → 14, 3 → 11, 4 → 9. Any
                ' other positive code leaves j as it was set for an earlier point.
                If code = 1 Then : j = 12
                ElseIf code = 2 Then : j = 14
                ElseIf code = 3 Then : j = 11
                ElseIf code = 4 Then : j = 9
                End If

                brus.Color = ColorTranslator.FromOle(QBColor(j))
                ' When k_34 is 1 and kekka is 1 or 2 (the outer test already excludes 0), the
                ' colour becomes Cyan. j is also set to 11 so the darker variant chosen below
                ' follows it.
                If deki(i).k_34 = 1 Then
                    If deki(i).kekka >= 0 And deki(i).kekka <= 2 Then
                        j = 11
                        brus.Color = Color.Cyan
                    End If
                End If

                ' With h_eki 0 the point is drawn in the bright colour and numbered here.
                ' Otherwise it takes a darker shade and gets no number in this pass; numbers then
                ' come only from the second pass, which runs when h_eki is exactly 1.
                If dinf.h_eki = 0 Then
                    dsp_cx = deki(i).t_acc * mat_x
                    dsp_cy = bas_y - deki(i).h_nti0 * mat_y
                    ' Offsetting by 5 and sizing 10 centres a 10-pixel circle on the point; the
                    ' black outline is drawn after the fill so it stays on top.
                    g.FillEllipse(brus, dsp_cx - 5, dsp_cy - 5, 10, 10)
                    g.DrawEllipse(Pens.Black, dsp_cx - 5, dsp_cy - 5, 10, 10)
                Else
                    dsp_cx = deki(i).t_acc * mat_x
                    dsp_cy = bas_y - deki(i).h_nti0 * mat_y
                    ' QBColor indices 9 to 15 are the bright versions of 1 to 7, so j - 8 gives
                    ' the same hue darker, e.g. 12 becomes 4 and the Cyan override's 11 becomes 3.
                    ' Code 4 uses CornflowerBlue instead.
                    brus.Color = ColorTranslator.FromOle(QBColor(j - 8))
                    If code = 4 Then : brus.Color = Color.CornflowerBlue
                    End If
                    g.FillEllipse(brus, dsp_cx - 5, dsp_cy - 5, 10, 10)
                    g.DrawEllipse(Pens.Black, dsp_cx - 5, dsp_cy - 5, 10, 10)
                End If

                If dinf.h_eki = 0 Then
                    dsp_cx = deki(i).t_acc * mat_x
                    dsp_cy = bas_y - deki(i).h_nti0 * mat_y
                    ' The number is placed 6 pixels right of and 5 above the circle centre.
                    g.DrawString((i + 1).ToString, font, Brushes.Black, (dsp_cx + 6), (dsp_cy - 5))
                End If

            End If
        Next

        '＜液状化強度比α＞
        If dinf.h_eki = 1 Then
            Pic_0301.Visible = True

            ' Second pass: the same points are plotted again from h_acc and h_kekka. eki_point is
            ' called with h_acc even when the circle is later placed at h_acc2.
            For i = 0 To dcnt.cal_ns - 1
                code = eki_point(i + 1, deki(i).h_acc, deki(i).h_nti0)
                If deki(i).esw = 0 And deki(i).h_kekka >= 1 And code > 0 Then '支持力係数αと液状化強度比αの交点を求める
                    If code = 1 Then : j = 12
                    ElseIf code = 2 Then : j = 14
                    ElseIf code = 3 Then : j = 11
                    ElseIf code = 4 Then : j = 9
                    End If

                    ' Unlike the first pass, the k_34 override here only sets j = 11, which is
                    ' then used directly as the bright colour.
                    If deki(i).k_34 = 1 Then
                        If deki(i).h_kekka >= 0 And deki(i).h_kekka <= 2 Then
                            j = 11
                        End If
                    End If

                    brus.Color = ColorTranslator.FromOle(QBColor(j))

                    Dim h_acc As Double

                    ' Points with k_34 = 1 are positioned by h_acc2 rather than h_acc.
                    If deki(i).k_34 = 1 Then
                        h_acc = deki(i).h_acc2
                    Else
                        h_acc = deki(i).h_acc
                    End If

                    dsp_cx = h_acc * mat_x
                    dsp_cy = bas_y - deki(i).h_nti0 * mat_y
                    g.FillEllipse(brus, dsp_cx - 5, dsp_cy - 5, 10, 10)
                    g.DrawEllipse(Pens.Black, dsp_cx - 5, dsp_cy - 5, 10, 10)

                    '番号表示
                    If h_acc > deki(i).t_acc Then
                        dsp_cx = dsp_cx + 6
                    Else
                        If i + 1 >= 10 Then
                            dsp_cx = dsp_cx - 20
                        Else
                            dsp_cx = dsp_cx - 14
                        End If

                    End If

                    g.DrawString((i + 1).ToString, font, Brushes.Black, dsp_cx, (dsp_cy - 5))
                End If
            Next
        End If
        Pic_液状化予測.Refresh()
        ' Font, brush and pen are created on each call, so they are disposed here once all drawing
        ' is done.
        font.Dispose() : brus.Dispose() : pen.Dispose()

    End Sub

    ''' <summary>
    ''' Writes tick labels for the scatter chart, recomputing the same 0.7 and 14 scales. The label
    ''' surface is offset from the plot, so every label adds a fixed shift. X labels sit 50 pixels
    ''' right of and 22 below the plot position, e.g. 300 at (260, 442).
    ''' </summary>
    Private Sub myPainting_液状化予測軸値(ByVal g As Graphics)

        Dim bas_x As Double
        Dim bas_y As Double
        Dim max_x As Double
        Dim max_y As Double
        Dim mat_x As Double
        Dim mat_y As Double
        Dim cvt_x As Double
        Dim cvt_y As Double
        Dim dsp_cx As Integer
        Dim dsp_cy As Integer

        Dim pen As New Pen(Color.LightGray)

        bas_x = 420
        bas_y = 420
        max_x = 600     '最大値
        max_y = 30
        mat_x = bas_x / max_x
        mat_y = bas_y / max_y

        '中の目盛り (X軸)
        Dim font As New Font("ＭＳ ゴシック", 9)
        Dim brus As New SolidBrush(Color.Black)
        dsp_cx = 0 * mat_x
        dsp_cy = bas_y - 0 * mat_y
        ' The single-character 0 uses an offset of 56 rather than 50, placing it 6 pixels further
        ' right than the three-digit labels.
        g.DrawString("0", font, Brushes.Black, dsp_cx + 56, dsp_cy + 22)
        dsp_cx = 100 * mat_x
        g.DrawString("100", font, Brushes.Black, dsp_cx + 50, dsp_cy + 22)
        dsp_cx = 200 * mat_x
        g.DrawString("200", font, Brushes.Black, dsp_cx + 50, dsp_cy + 22)
        dsp_cx = 300 * mat_x
        g.DrawString("300", font, Brushes.Black, dsp_cx + 50, dsp_cy + 22)
        dsp_cx = 400 * mat_x
        g.DrawString("400", font, Brushes.Black, dsp_cx + 50, dsp_cy + 22)
        dsp_cx = 500 * mat_x
        g.DrawString("500", font, Brushes.Black, dsp_cx + 50, dsp_cy + 22)

        dsp_cx = 600 * mat_x
        g.DrawString("600", font, Brushes.Black, dsp_cx + 50, dsp_cy + 22)

        '中の目盛り (Y軸)
        dsp_cx = 0 * mat_x
        dsp_cy = bas_y - 0 * mat_y
        ' Y labels use an x offset of 50 for one digit and 44 for two, so the wider text starts 6
        ' pixels earlier. Each label is moved 14 pixels down from its grid line, e.g. 5 at 350 +
        ' 14 = 364.
        g.DrawString("0", font, Brushes.Black, dsp_cx + 50, dsp_cy + 14)
        dsp_cy = bas_y - 5 * mat_y
        g.DrawString("5", font, Brushes.Black, dsp_cx + 50, dsp_cy + 14)
        dsp_cy = bas_y - 10 * mat_y
        g.DrawString("10", font, Brushes.Black, dsp_cx + 44, dsp_cy + 14)
        dsp_cy = bas_y - 15 * mat_y
        g.DrawString("15", font, Brushes.Black, dsp_cx + 44, dsp_cy + 14)
        dsp_cy = bas_y - 20 * mat_y
        g.DrawString("20", font, Brushes.Black, dsp_cx + 44, dsp_cy + 14)
        dsp_cy = bas_y - 25 * mat_y
        g.DrawString("25", font, Brushes.Black, dsp_cx + 44, dsp_cy + 14)
        dsp_cy = bas_y - 30 * mat_y
        g.DrawString("30", font, Brushes.Black, dsp_cx + 44, dsp_cy + 14)

        Pic_液状化予測軸値.Refresh()

    End Sub

    ''' <summary>
    ''' Draws a logarithmic x axis from 0.1 to 10 over 270 pixels (135 pixels per decade) and a
    ''' linear y axis from body at the top to 0 at the bottom over 240 pixels. The curve is read
    ''' from flt.csv.
    ''' </summary>
    Private Sub myPainting_フィルター形状(ByVal g As Graphics)

        Dim cnt As Integer
        Dim dsp_pit As Double
        Dim bas_x As Double
        Dim bas_y As Double
        Dim max_x As Double
        Dim max_y As Double
        Dim mat_x As Double
        Dim mat_y As Double
        Dim dsp_cx As Integer
        Dim dsp_cy As Integer
        Dim min As Double
        Dim max As Double
        Dim body As Double
        Dim pen As New Pen(Color.LightGray)
        Dim bx1 As Double
        Dim by1 As Double
        Dim bx2 As Double
        Dim by2 As Double
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X2 As Integer
        Dim Y2 As Integer

        g.Clear(Color.White)
        Pic_フィルター形状.Refresh()

        'scaling
        min = 0.1   '最小  最小値
        max = 10    '最大値
        body = 1.2  '下の端
        If min >= max Then max = 10
        ' The top of the y axis grows once dfil.base reaches 1.1, unless kijyun and tp are both 0.
        ' It then rounds base up to a multiple of 0.5, e.g. 1.3 → ceiling(2.6) × 0.5 = 1.5. The
        ' axis-value method repeats this rule, and the two must stay in step.
        If dfil.base >= body - 0.1 Then
            If dinf.kijyun = 0 And dfil.tp = 0 Then
                body = 1.2
            Else
                body = Math.Ceiling(dfil.base / 0.5) * 0.5
            End If
        End If
        bas_x = 270
        bas_y = 240
        max_x = 270
        max_y = 240
        mat_x = bas_x / (Math.Log10(max) - Math.Log10(min))
        ' Only decades 0.1, 1 and 10 pass the range test, and each draws lines at 2 to 10 times
        ' the decade. For example, 0.2 lands at 270 - (1 + 0.699) × 135 ≈ 41. The lines for 20 to
        ' 100 fall to the right of the 270-pixel width.
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min And dsp_pit <= max Then
                bx1 = dsp_pit
                dsp_cy = bas_y
                For j = 1 To 9
                    bx1 = bx1 + dsp_pit
                    dsp_cx = max_x - (Math.Log10(max) - Math.Log10(bx1)) * mat_x
                    g.DrawLine(pen, dsp_cx, 0, dsp_cx, dsp_cy)
                Next
            End If
        Next

        mat_y = bas_y / body
        ' Horizontal lines are drawn every 0.5 from 0 up to body. With body 1.2, mat_y is 200 and
        ' the loop runs cnt 0, 5 and 10, giving pixels 240, 140 and 40.
        For cnt = 0 To body * 10 Step 5
            dsp_cx = max_x
            dsp_cy = (body - cnt * 0.1) * mat_y
            g.DrawLine(pen, 0, dsp_cy, dsp_cx, dsp_cy)
        Next
        Pic_フィルター形状.Refresh()

        pen.Color = Color.RoyalBlue
        Dim sw As IO.StreamReader
        ' flt.csv is read as Shift_JIS from a path relative to the current directory. Each line
        ' holds x and y as its first two comma-separated fields, parsed with Val, which reads only
        ' the leading number.
        sw = My.Computer.FileSystem.OpenTextFileReader("flt.csv", System.Text.Encoding.GetEncoding("shift_jis"))
        Try

        ' The first line seeds the starting point, and each later line is joined to the one
        ' before. Reading stops at the first x above 10, the right end of the axis.
        Dim sw_rec() As String = sw.ReadLine.Split(",")
        bx1 = Val(sw_rec(0))
        by1 = Val(sw_rec(1))
        Do While Not sw.EndOfStream
            sw_rec = sw.ReadLine.Split(",")
            bx2 = Val(sw_rec(0))
            by2 = Val(sw_rec(1))
            If bx2 > 10 Then
                Exit Do
            End If
            X1 = max_x - (Math.Log10(max) - Math.Log10(bx1)) * mat_x
            X2 = max_x - (Math.Log10(max) - Math.Log10(bx2)) * mat_x
            Y1 = (body - by1) * mat_y
            Y2 = (body - by2) * mat_y
            g.DrawLine(pen, X1, Y1, X2, Y2)
            bx1 = bx2 : by1 = by2
        Loop
        Finally
        ' Finally closes the reader even when an exception leaves the loop.
        sw.Close()
        End Try

        pen.Color = Color.Black
        ' The frame is drawn last, over grid and curve, covering pixels 0 to 269 by 0 to 239.
        g.DrawLine(pen, 0, 0, 0, 239)
        g.DrawLine(pen, 0, 0, 269, 0)
        g.DrawLine(pen, 0, 239, 269, 239)
        g.DrawLine(pen, 269, 0, 269, 239)

        Pic_フィルター形状.Refresh()
    End Sub

    ''' <summary>
    ''' Labels the flt.csv chart on its axis surface using the plot method's scaling, so its body
    ''' rule must match there too.
    ''' </summary>
    Private Sub myPainting_フィルター軸値(ByVal g As Graphics)

        Dim cnt As Integer
        Dim dsp_pit As Double
        Dim bas_x As Double
        Dim bas_y As Double
        Dim max_x As Double
        Dim max_y As Double
        Dim mat_x As Double
        Dim mat_y As Double
        Dim dsp_cx As Integer
        Dim dsp_cy As Integer
        Dim bx1 As Double
        Dim by1 As Double
        Dim min As Double
        Dim max As Double
        Dim body As Double
        Dim pen As New Pen(Color.Black)

        g.Clear(SystemColors.Control)
        Pic_フィルター軸値.Refresh()
        'scaling
        min = 0.1   '最小  最小値
        max = 10    '最大値
        body = 1.2  '下の端
        If min >= max Then max = 10
        If dfil.base >= body - 0.1 Then
            If dinf.kijyun = 0 And dfil.tp = 0 Then
                body = 1.2
            Else
                body = Math.Ceiling(dfil.base / 0.5) * 0.5
            End If
        End If
        bas_x = 270
        bas_y = 240
        max_x = 270
        max_y = 240
        mat_x = bas_x / (Math.Log10(max) - Math.Log10(min))
        '-----------------------------
        '目盛り横軸
        '(横軸) pen =0.1〜10.0
        Dim font As New Font("ＭＳ ゴシック", 9)
        ' Labels 0.1, 1 and 10 at pixels 0, 135 and 270, shifted left by q to allow for string
        ' length. (Len - 1) × 9 × 0.4 gives q = 7 for 0.1 and 4 for 10 after Integer rounding.
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min And dsp_pit <= max Then
                bx1 = dsp_pit
                dsp_cy = bas_y
                dsp_cx = (max_x - (Math.Log10(max) - Math.Log10(bx1)) * mat_x)
                Dim buf As String = bx1.ToString
                Dim q As Integer = (Len(buf) - 1) * 9 * 0.4
                g.DrawString(bx1.ToString, font, Brushes.Black, (dsp_cx + 45 - q), (dsp_cy + 12))
            End If
        Next
        '-----------------------------
        ' 縦軸
        mat_y = bas_y / body
        ' Y labels every 0.5 use one decimal place, sit at x 22 and share the pixel heights of the
        ' plot's grid lines.
        For cnt = 0 To body * 10 Step 5
            by1 = cnt * 0.1
            dsp_cy = (body - by1) * mat_y
            Dim buf As String = Format(by1, "0.0")
            g.DrawString(buf, font, Brushes.Black, 22, (dsp_cy))
        Next
        ' 横軸単位
        g.DrawString("HZ", font, Brushes.Black, 178, 265)
        Pic_フィルター軸値.Refresh()

    End Sub

    ''' <summary>
    ''' Plots dafs on log-log axes of 380 by 378 pixels, with x from 0.1 to Txt_0507 and y from 0.1
    ''' to Txt_0506. Text that Val reads as 0.1 or less, including non-numeric text, which reads as
    ''' 0, falls back to 10 for x and 1000 for y.
    ''' </summary>
    Private Sub myPainting_出力フーリエスペクトル(ByVal g As Graphics)

        Dim cnt As Integer
        Dim dsp_pit As Double
        Dim bas_x As Double
        Dim bas_y As Double
        Dim max_x As Double
        Dim max_y As Double
        Dim mat_x As Double
        Dim mat_y As Double
        Dim dsp_cx As Double
        Dim dsp_cy As Double
        Dim min_x As Double
        Dim max_xx As Double
        Dim min_y As Double
        Dim max_yy As Double
        Dim pen As New Pen(Color.LightGray)
        Dim brus As New SolidBrush(Color.Black)
        Dim bufx1 As Integer
        Dim bufy1 As Integer
        Dim bufx2 As Integer
        Dim bufy2 As Integer
        Dim idx As Integer

        g.Clear(Color.White)
        Pic_出力フーリエスペクトル.Refresh()
        'scaling
        min_x = 0.1   '最小  最小値
        max_xx = Val(Txt_0507.Text)    '最大値
        min_y = 0.1   '最小  最小値
        max_yy = Val(Txt_0506.Text)    '最大値
        If min_x >= max_xx Then max_xx = 10
        If min_y >= max_yy Then max_yy = 1000

        bas_x = 380
        bas_y = 378
        max_x = 380
        max_y = 378
        ' Pixels per decade: with max 10 there are two decades above 0.1, giving 190 pixels each,
        ' so 1 lands at 380 - 1 × 190 = 190.
        mat_x = bas_x / (Math.Log10(max_xx) - Math.Log10(min_x))
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min_x And dsp_pit <= max_xx Then
                dsp_cx = dsp_pit
                bufy1 = bas_y
                For j = 1 To 9
                    dsp_cx = dsp_cx + dsp_pit
                    bufx1 = max_x - (Math.Log10(max_xx) - Math.Log10(dsp_cx)) * mat_x
                    g.DrawLine(pen, bufx1, 0, bufx1, bufy1)
                Next
            End If
        Next
        ' Y is inverted so that max_yy sits at the top. With max 1000, four decades give 94.5
        ' pixels each, and a value of 10 lands at (3 - 1) × 94.5 = 189.
        mat_y = bas_y / (Math.Log10(max_yy) - Math.Log10(min_y))

        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min_y And dsp_pit <= max_yy Then
                bufx1 = max_x
                dsp_cy = dsp_pit
                For j = 1 To 9
                    dsp_cy = dsp_cy + dsp_pit
                    bufy1 = (Math.Log10(max_yy) - Math.Log10(dsp_cy)) * mat_y
                    g.DrawLine(pen, 0, bufy1, bufx1, bufy1)
                Next
            End If
        Next

        pen.Color = Color.Black
        g.DrawLine(pen, 0, 0, 0, 377)
        g.DrawLine(pen, 0, 0, 379, 0)
        g.DrawLine(pen, 0, 377, 379, 377)
        g.DrawLine(pen, 379, 0, 379, 377)

        Pic_出力フーリエスペクトル.Refresh()

        ' With FILTER_SW off, the curve is drawn from dat in the black left by the frame. With it
        ' on, dat is drawn gray and dat2 in red over it, both against the same pit x values. Every
        ' pit, dat and dat2 value used must be positive, because Log10 of zero or less is not
        ' finite and cannot be converted to an Integer pixel.
        If dafs.cnt <> 0 Then
            If FILTER_SW = True Then
                pen.Color = Color.Gray
            End If
            bufx1 = max_x - (Math.Log10(max_xx) - Math.Log10(dafs.pit(0))) * mat_x
            bufy1 = (Math.Log10(max_yy) - Math.Log10(dafs.dat(0))) * mat_y
            ' Each point is joined to the previous one, so dafs.cnt points give cnt - 1 segments.
            For idx = 1 To dafs.cnt - 1
                bufx2 = max_x - (Math.Log10(max_xx) - Math.Log10(dafs.pit(idx))) * mat_x
                bufy2 = (Math.Log10(max_yy) - Math.Log10(dafs.dat(idx))) * mat_y
                g.DrawLine(pen, bufx1, bufy1, bufx2, bufy2)
                bufx1 = bufx2 : bufy1 = bufy2
            Next

            If FILTER_SW = True Then
                pen.Color = Color.Red
                bufx1 = max_x - (Math.Log10(max_xx) - Math.Log10(dafs.pit(0))) * mat_x
                bufy1 = (Math.Log10(max_yy) - Math.Log10(dafs.dat2(0))) * mat_y
                For idx = 1 To dafs.cnt - 1
                    bufx2 = max_x - (Math.Log10(max_xx) - Math.Log10(dafs.pit(idx))) * mat_x
                    bufy2 = (Math.Log10(max_yy) - Math.Log10(dafs.dat2(idx))) * mat_y
                    g.DrawLine(pen, bufx1, bufy1, bufx2, bufy2)
                    bufx1 = bufx2 : bufy1 = bufy2
                Next
            End If

            Pic_出力フーリエスペクトル.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Labels the dafs chart using the plot method's scale rules; both read Txt_0507 and Txt_0506
    ''' and fall back the same way.
    ''' </summary>
    Private Sub myPainting_出力フーリエスペクトル軸値(ByVal g As Graphics)

        Dim cnt As Integer
        Dim dsp_pit As Double
        Dim bas_x As Double
        Dim bas_y As Double
        Dim max_x As Double
        Dim max_y As Double
        Dim mat_x As Double
        Dim mat_y As Double
        Dim dsp_cx As Integer
        Dim dsp_cy As Integer
        Dim bx1 As Double
        Dim by1 As Double
        Dim min_x As Double
        Dim max_xx As Double
        Dim min_y As Double
        Dim max_yy As Double
        Dim pen As New Pen(Color.Black)

        g.Clear(SystemColors.Control)
        Pic_出力フーリエスペクトル軸値.Refresh()
        'scaling
        min_x = 0.1   '最小  最小値
        max_xx = Val(Txt_0507.Text)    '最大値
        min_y = 0.1   '最小  最小値
        max_yy = Val(Txt_0506.Text)    '最大値
        If min_x >= max_xx Then max_xx = 10
        If min_y >= max_yy Then max_yy = 1000
        bas_x = 380
        bas_y = 378
        max_x = 380
        max_y = 378
        mat_x = bas_x / (Math.Log10(max_xx) - Math.Log10(min_x))
        '-----------------------------
        '目盛り横軸
        '(横軸) pen =0.1〜10.0
        Dim font As New Font("ＭＳ ゴシック", 9)
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min_x And dsp_pit <= max_xx Then
                bx1 = dsp_pit
                dsp_cy = bas_y
                dsp_cx = (max_x - (Math.Log10(max_xx) - Math.Log10(bx1)) * mat_x)
                Dim buf As String = bx1.ToString
                ' X labels are placed 57 pixels right of and 17 below their plot coordinates,
                ' minus q for longer strings, e.g. q = 7 for 0.1.
                Dim q As Integer = (Len(buf) - 1) * 9 * 0.4
                g.DrawString(bx1.ToString, font, Brushes.Black, (dsp_cx + 57 - q), (dsp_cy + 17))
            End If
        Next

        mat_y = bas_y / (Math.Log10(max_yy) - Math.Log10(min_y))
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min_y And dsp_pit <= max_yy Then
                dsp_cx = max_x
                by1 = dsp_pit
                dsp_cy = (Math.Log10(max_yy) - Math.Log10(by1)) * mat_y
                ' Y labels are left-padded with spaces to six characters. The decade test keeps
                ' values between 0.1 and 10000, at most five characters, so at least one space is
                ' always added; 100, for example, gets three.
                Dim buf As String = Space(6 - Len(by1.ToString)) + by1.ToString
                g.DrawString(buf, font, Brushes.Black, 18, (dsp_cy + 4))
            End If
        Next

        g.DrawString("振動数（Hz）", font, Brushes.Black, 230, 410)
        Pic_出力フーリエスペクトル軸値.Refresh()

    End Sub

    ''' <summary>
    ''' Plots dacs.dat1 against dacs.pit on the same kind of log-log axes as the dafs chart. The
    ''' ranges come from Txt_0402 and Txt_0401, with the same fallbacks of 10 and 1000.
    ''' </summary>
    Private Sub myPainting_入力応答スペクトル(ByVal g As Graphics)

        Dim cnt As Integer
        Dim dsp_pit As Double
        Dim bas_x As Double
        Dim bas_y As Double
        Dim max_x As Double
        Dim max_y As Double
        Dim mat_x As Double
        Dim mat_y As Double
        Dim dsp_cx As Double
        Dim dsp_cy As Double
        Dim min_x As Double
        Dim max_xx As Double
        Dim min_y As Double
        Dim max_yy As Double
        Dim pen As New Pen(Color.LightGray)
        Dim brus As New SolidBrush(Color.Black)
        Dim bufx1 As Integer
        Dim bufy1 As Integer
        Dim bufx2 As Integer
        Dim bufy2 As Integer
        Dim idx As Integer

        g.Clear(Color.White)
        Pic_入力応答スペクトル.Refresh()
        'scaling
        min_x = 0.1   '最小  最小値
        max_xx = Val(Txt_0402.Text)    '最大値
        min_y = 0.1   '最小  最小値
        max_yy = Val(Txt_0401.Text)    '最大値
        If min_x >= max_xx Then max_xx = 10
        If min_y >= max_yy Then max_yy = 1000

        ' The x range actually used, after the fallback, is stored in dinf; the axis-value method
        ' stores the same pair.
        dinf.sp_min = min_x
        dinf.sp_max = max_xx

        bas_x = 380
        bas_y = 378
        max_x = 380
        max_y = 378
        mat_x = bas_x / (Math.Log10(max_xx) - Math.Log10(min_x))
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min_x And dsp_pit <= max_xx Then
                dsp_cx = dsp_pit
                bufy1 = bas_y

                For j = 1 To 9
                    dsp_cx = dsp_cx + dsp_pit
                    bufx1 = max_x - (Math.Log10(max_xx) - Math.Log10(dsp_cx)) * mat_x
                    g.DrawLine(pen, bufx1, 0, bufx1, bufy1)
                Next
            End If
        Next
        mat_y = bas_y / (Math.Log10(max_yy) - Math.Log10(min_y))
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min_y And dsp_pit <= max_yy Then
                bufx1 = max_x
                dsp_cy = dsp_pit
                For j = 1 To 9
                    dsp_cy = dsp_cy + dsp_pit
                    bufy1 = (Math.Log10(max_yy) - Math.Log10(dsp_cy)) * mat_y
                    g.DrawLine(pen, 0, bufy1, bufx1, bufy1)
                Next
            End If
        Next

        pen.Color = Color.Black
        g.DrawLine(pen, 0, 0, 0, 377)
        g.DrawLine(pen, 0, 0, 379, 0)
        g.DrawLine(pen, 0, 377, 379, 377)
        g.DrawLine(pen, 379, 0, 379, 377)
        Pic_入力応答スペクトル.Refresh()

        If dacs.cnt <> 0 Then
            ' A one-element dat1 is skipped. Otherwise each later entry is joined to the previous
            ' point, with pit supplying its x. As with the other spectrum, every value used must
            ' be positive for Log10.
            If dacs.dat1.Length <> 1 Then
                bufx1 = max_x - (Math.Log10(max_xx) - Math.Log10(dacs.pit(0))) * mat_x
                bufy1 = (Math.Log10(max_yy) - Math.Log10(dacs.dat1(0))) * mat_y
                For idx = 1 To dacs.dat1.Length - 2
                    '----応答スペクトル
                    bufx2 = max_x - (Math.Log10(max_xx) - Math.Log10(dacs.pit(idx))) * mat_x
                    bufy2 = (Math.Log10(max_yy) - Math.Log10(dacs.dat1(idx))) * mat_y
                    g.DrawLine(pen, bufx1, bufy1, bufx2, bufy2)
                    bufx1 = bufx2 : bufy1 = bufy2
                Next
                Pic_入力応答スペクトル.Refresh()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Labels the dacs chart using the same ranges, fallbacks and offsets as the dafs labels, and
    ''' records the x range in dinf just as the plot method does.
    ''' </summary>
    Private Sub myPainting_入力応答スペクトル軸値(ByVal g As Graphics)

        Dim cnt As Integer
        Dim dsp_pit As Double
        Dim bas_x As Double
        Dim bas_y As Double
        Dim max_x As Double
        Dim max_y As Double
        Dim mat_x As Double
        Dim mat_y As Double
        Dim dsp_cx As Integer
        Dim dsp_cy As Integer
        Dim bx1 As Double
        Dim by1 As Double
        Dim min_x As Double
        Dim max_xx As Double
        Dim min_y As Double
        Dim max_yy As Double
        Dim pen As New Pen(Color.Black)

        g.Clear(SystemColors.Control)
        Pic_入力応答スペクトル軸値.Refresh()
        'scaling
        min_x = 0.1   '最小  最小値
        max_xx = Val(Txt_0402.Text)    '最大値
        min_y = 0.1   '最小  最小値
        max_yy = Val(Txt_0401.Text)    '最大値
        If min_x >= max_xx Then max_xx = 10
        If min_y >= max_yy Then max_yy = 1000

        dinf.sp_min = min_x
        dinf.sp_max = max_xx

        bas_x = 380
        bas_y = 378
        max_x = 380
        max_y = 378
        mat_x = bas_x / (Math.Log10(max_xx) - Math.Log10(min_x))
        '-----------------------------
        '目盛り横軸
        '(横軸) pen =0.1〜10.0
        Dim font As New Font("ＭＳ ゴシック", 9)
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min_x And dsp_pit <= max_xx Then
                bx1 = dsp_pit
                dsp_cy = bas_y
                dsp_cx = (max_x - (Math.Log10(max_xx) - Math.Log10(bx1)) * mat_x)
                Dim buf As String = bx1.ToString
                Dim q As Integer = (Len(buf) - 1) * 9 * 0.4
                g.DrawString(bx1.ToString, font, Brushes.Black, (dsp_cx + 57 - q), (dsp_cy + 17))
            End If
        Next

        mat_y = bas_y / (Math.Log10(max_yy) - Math.Log10(min_y))
        For cnt = -6 To 4
            dsp_pit = 10 ^ cnt
            If dsp_pit >= min_y And dsp_pit <= max_yy Then
                dsp_cx = max_x
                by1 = dsp_pit
                dsp_cy = (Math.Log10(max_yy) - Math.Log10(by1)) * mat_y
                Dim buf As String = Space(6 - Len(by1.ToString)) + by1.ToString
                g.DrawString(buf, font, Brushes.Black, 18, (dsp_cy + 4))
            End If
        Next
        g.DrawString("周期（秒）", font, Brushes.Black, 230, 410)
        Pic_入力応答スペクトル軸値.Refresh()
    End Sub
End Class
