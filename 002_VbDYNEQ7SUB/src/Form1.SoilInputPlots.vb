' Draws several chart panels onto a Graphics supplied by the caller, each method clearing it first
' and then calling Refresh on its matching Pic_ control. myPainting_材料特性 plots two curves from the
' doms entry picked by the Opt_0201 to Opt_0210 buttons on a base-10 log horizontal scale.
' myPainting_せん断ひずみ, myPainting_剛性比 and myPainting_減衰定数 draw only text labels, spaced to match
' that chart's pixel scales. myPainting_柱状図 turns the dsou layers and the deki points into a
' colored column and a line plot that share one vertical scale. myPainting_入力地震波 and
' myPainting_入力地震波軸値 each recompute the same amplitude and time scales from dwav and dcnt, so the
' trace and its separate axis strip stay aligned only while both calculations are kept identical.
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "  メンバー変数宣言     "
#End Region

#Region " メソッド"
    '---------------------
    ' 材料特性の印刷
    '---------------------
    Private Sub myPainting_材料特性(ByVal g As Graphics)
        Dim pn As Pen = New Pen(Color.Black)

        Dim br As SolidBrush = New SolidBrush(Color.Lime)
        Dim fo As Font = New Font("Arial", 9)

        Dim dc As Integer                                    'データ選択
        Dim x As Double, y As Double
        Dim xd As Integer, yd As Integer

        Dim x1 As Double, y1 As Double
        Dim xd_1 As Integer, yd_1 As Integer
        Dim x2 As Double, y2 As Double
        Dim xd_2 As Integer, yd_2 As Integer

        Dim xx1 As Integer, yy1 As Integer, xx2 As Integer, yy2 As Integer

        Dim ix As Double, iy As Double, xw As Double, yw As Double
        Dim xc As Integer, yc As Integer

        g.Clear(Color.White)

        Pic_材料特性.Refresh()

        ' Pixel scales: ix is the width of one power of ten on the horizontal axis, iy the pixels
        ' per unit of the red value times 10, and yw the same for the blue value.
        ix = 99.6                                                     '座標軸長さ
        iy = 32
        yw = 64

        ' The origin is the bottom-right corner: x = xc where Log10(v) + 1 = 0, that is v = 0.1,
        ' and y = yc for a value of 0.
        xc = 498                                                      '中心の設定
        yc = 330

        'メモリ
        pn.Color = Color.FromArgb(225, 225, 225)
        ' Vertical grid lines for 2 to 9 times 10^-6; x = Log10(v) + 1 puts v = 0.000002 at 498 +
        ' 99.6 × (-4.699) ≈ 30, and each decade is 99.6 px wide.
        For i = 1 To 9
            x = (Math.Log10(0.000001 + 0.000001 * i) + 1)                                 '底が大きい
            xd = xc + ix * x                                                '座標へ
            xx1 = xd : yy1 = yc : xx2 = xd : yy2 = 0
            g.DrawLine(pn, xx1, yy1, xx2, yy2)
        Next

        ' Starting at i = 0 lands on 0.00001, where the previous loop ended; each following loop
        ' covers one more decade the same way, up to 0.1 at x = 498.
        For i = 0 To 9
            x = (Math.Log10(0.00001 + 0.00001 * i) + 1)                                 '底が大きい
            xd = xc + ix * x                                                '座標へ
            xx1 = xd : yy1 = yc : xx2 = xd : yy2 = 0
            g.DrawLine(pn, xx1, yy1, xx2, yy2)
        Next

        For i = 0 To 9
            x = (Math.Log10(0.0001 + 0.0001 * i) + 1)                                 '底が大きい
            xd = xc + ix * x                                                '座標へ
            xx1 = xd : yy1 = yc : xx2 = xd : yy2 = 0
            g.DrawLine(pn, xx1, yy1, xx2, yy2)
        Next

        For i = 0 To 9
            x = (Math.Log10(0.001 + 0.001 * i) + 1)                                 '底が大きい
            xd = xc + ix * x                                                '座標へ
            xx1 = xd : yy1 = yc : xx2 = xd : yy2 = 0
            g.DrawLine(pn, xx1, yy1, xx2, yy2)
        Next

        For i = 0 To 9
            x = (Math.Log10(0.01 + 0.01 * i) + 1)                                 '底が大きい
            xd = xc + ix * x                                                '座標へ
            xx1 = xd : yy1 = yc : xx2 = xd : yy2 = 0
            g.DrawLine(pn, xx1, yy1, xx2, yy2)
        Next


        For i = 1 To 10
            y = i

            yd = yc - iy * y
            xx1 = xc : yy1 = yd : xx2 = 0 : yy2 = yd
            g.DrawLine(pn, xx1, yy1, xx2, yy2)
        Next

        'データ選択
        If Opt_0201.Checked = True Then dc = 0
        ' A later checked button overrides an earlier one; if none is checked, dc keeps its
        ' default of 0, the first entry.
        If Opt_0202.Checked = True Then dc = 1
        If Opt_0203.Checked = True Then dc = 2
        If Opt_0204.Checked = True Then dc = 3
        If Opt_0205.Checked = True Then dc = 4
        If Opt_0206.Checked = True Then dc = 5
        If Opt_0207.Checked = True Then dc = 6
        If Opt_0208.Checked = True Then dc = 7
        If Opt_0209.Checked = True Then dc = 8
        If Opt_0210.Checked = True Then dc = 9


        '線の色（赤）
        For i = 0 To doms(dc).ms - 2

            ' Each pass joins point i to point i + 1, so ms - 1 segments are drawn and an entry
            ' with ms below 2 gets none; hz values must be positive for Log10 to give a position
            ' on the chart.
            x1 = (Math.Log10(doms(dc).hz(i)) + 1)                                 '底が大きい
            ' The red value is scaled by 10 and then by iy = 32, so st = 1.0 gives yd = 330 - 320
            ' = 10, the top grid line, and st = 0.2 rises 64 px.
            y1 = doms(dc).st(i) * 10

            x2 = (Math.Log10(doms(dc).hz(i + 1)) + 1)                                 '底が大きい
            y2 = doms(dc).st((i + 1)) * 10

            xd_1 = xc + ix * x1 : yd_1 = yc - iy * y1
            xd_2 = xc + ix * x2 : yd_2 = yc - iy * y2

            pn.Color = Color.FromArgb(255, 0, 0)
            g.DrawLine(pn, xd_1, yd_1, xd_2, yd_2)

            ' The blue curve reuses the x positions just computed and only rescales y with yw =
            ' 64, so gt = 0.5 already reaches the top line and gt = 0.1 rises 64 px.
            y1 = doms(dc).gt(i) * 10
            y2 = doms(dc).gt((i + 1)) * 10
            yd_1 = yc - yw * y1 : yd_2 = yc - yw * y2

            pn.Color = Color.FromArgb(0, 0, 255)
            g.DrawLine(pn, xd_1, yd_1, xd_2, yd_2)


        Next

        'データ点
        For i = 0 To doms(dc).ms - 1
            ' Markers are drawn after all segments so they sit on top; each is a 10 px circle
            ' centered on its point by offsetting 5 px.
            x1 = (Math.Log10(doms(dc).hz(i)) + 1)                                 '底が大きい
            y1 = doms(dc).st(i) * 10
            xd_1 = xc + ix * x1 : yd_1 = yc - iy * y1
            g.FillEllipse(Brushes.Red, xd_1 - 5, yd_1 - 5, 10, 10)
            g.DrawEllipse(Pens.Black, xd_1 - 5, yd_1 - 5, 10, 10)

            x1 = (Math.Log10(doms(dc).hz(i)) + 1)                                 '底が大きい
            y1 = doms(dc).gt(i) * 10
            xd_1 = xc + ix * x1 : yd_1 = yc - yw * y1
            g.FillEllipse(Brushes.Blue, xd_1 - 5, yd_1 - 5, 10, 10)
            g.DrawEllipse(Pens.Black, xd_1 - 5, yd_1 - 5, 10, 10)
        Next

        Pic_材料特性.Refresh()

        pn.Dispose()

    End Sub

    '---------------------
    ' せん断ひずみの印刷
    '---------------------
    Private Sub myPainting_せん断ひずみ(ByVal g As Graphics)
        Dim pn As Pen = New Pen(Color.Black)
        Dim br As SolidBrush = New SolidBrush(Color.Lime)
        Dim fo As Font = New Font("MS Gothic", 9)

        Dim x As Integer, y As Integer
        Dim xd As Integer, yd As Integer

        Dim ix As Double
        g.Clear(Color.Transparent)
        ix = 99.6                                                     '座標軸長さ

        pn.Color = Color.FromArgb(255, 255, 255)

        ' Writes each decade label as a "10" base with a raised exponent 10 px to the right and 6
        ' px higher. i = 0 puts "10" with "-1" at x = 505, just right of the chart's 0.1 line at
        ' 498. Each step left moves 99.6 px, matching ix in myPainting_材料特性, down to 10^-6 at x =
        ' 7.
        For i = 5 To 0 Step -1
            x = 505 - ix * i
            y = 7
            g.DrawString("10", fo, Brushes.Black, x, y)

            x = 515 - ix * i
            y = 1
            g.DrawString("-" + (i + 1).ToString, fo, Brushes.Black, x, y)
        Next

        Pic_せん断ひずみ.Refresh()
    End Sub

    '---------------------
    ' 剛性比の印刷
    '---------------------
    Private Sub myPainting_剛性比(ByVal g As Graphics)
        Dim pn As Pen = New Pen(Color.Black)
        Dim br As SolidBrush = New SolidBrush(Color.Lime)
        Dim fo As Font = New Font("MS Gothic", 9)

        Dim x As Double, y As Double
        Dim xd As Integer, yd As Integer

        Dim iy As Double
        g.Clear(Color.Transparent)

        iy = 64                                                     '座標軸長さ
        pn.Color = Color.FromArgb(255, 255, 255)
        ' Labels 1.0, 0.8 … 0.2 every 64 px, the same spacing that 0.2 of the red value gets in
        ' myPainting_材料特性 (0.2 × 10 × 32).
        For i = 0 To 4
            x = 33
            y = 6 + iy * i
            g.DrawString((1 - i * 0.2).ToString("f1"), fo, Brushes.Black, x, y)
        Next
        Pic_剛性比.Refresh()
    End Sub
    '---------------------
    ' 減衰定数の印刷
    '---------------------

    Private Sub myPainting_減衰定数(ByVal g As Graphics)
        Dim pn As Pen = New Pen(Color.Black)
        Dim br As SolidBrush = New SolidBrush(Color.Lime)
        Dim fo As Font = New Font("MS Gothic", 9)

        Dim x As Double, y As Double
        Dim xd As Integer, yd As Integer

        Dim iy As Double
        g.Clear(Color.Transparent)

        iy = 64                                                     '座標軸長さ
        pn.Color = Color.FromArgb(255, 255, 255)
        ' Labels 0.5 down to 0.1 every 64 px, matching 0.1 of the blue value in myPainting_材料特性
        ' (0.1 × 10 × 64).
        For i = 0 To 4
            x = 1
            y = 6 + iy * i
            g.DrawString((0.5 - i * 0.1).ToString("f1"), fo, Brushes.Black, x, y)
        Next
        Pic_減衰定数.Refresh()

    End Sub

    '---------------------
    ' 普通の柱状図の描画
    '---------------------
    Private Sub myPainting_柱状図(ByVal g As Graphics)
        Dim pn As Pen = New Pen(Color.White)
        Dim pn1 As Pen = New Pen(Color.Gray)
        pn1.DashStyle = Drawing2D.DashStyle.Dash

        Dim dr As SolidBrush                                        '土層のブラシ
        Dim fo1 As Font = New Font("ＭＳ ゴシック", 9)

        Dim c1 As Double
        Dim x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer

        Dim kl As Double, yr As Double, ydr As Double

        Dim ii As Integer, kk As Integer
        Dim cs As Colors

        g.Clear(Color.Transparent)

        Pic_柱状図.Refresh()

        ' At least two dsou entries are needed, because each band spans entry j to entry j + 1;
        ' with fewer, only the cleared surface remains.
        If dcnt.ds > 1 Then
            Dim a0 As Integer, a1 As Integer

            ' a0 rounds the first hl up (for fractions of at least 0.001) and a1 floors the last
            ' one with Int, so the labeled range encloses every layer; for hl running from 0 to
            ' -20.5, a0 = 0 and a1 = -21.
            a0 = Int(dsou(0).hl + 0.999)
            a1 = Int(dsou(dcnt.ds - 1).hl)
            If a0 = 0 And a1 = 0 Then Exit Sub

            ' yr is pixels per unit of hl, so a0 to a1 fills 500 px; each later y is yr ×
            ' (dsou(0).hl - value) + 65, which puts the first hl at y = 65 and lower hl values
            ' further down.
            yr = 500 / (a0 - a1)                                    'y軸座標の変換率　y_c-yr*d

            For j As Integer = 0 To dcnt.ds - 2

                ' Maps vs to a color index: c1 = vs / 500 × 768, capped at 768, then ii = 767 -
                ' Int(c1), clamped to 0. So vs = 250 gives 383, vs = 0 gives 767, and any vs of
                ' 500 or more gives 0.
                c1 = dsou(j).vs / 500 * 768
                If c1 > 768 Then c1 = 768

                ii = Int(c1)                   '色取得用番号
                ii = 768 - ii - 1

                If ii < 0 Then ii = 0
                cs = GetColor(CInt(ii))

                '色の変更
                x1 = 60                                                 '座標変換
                ' Band j runs from hl(j) to hl(j + 1) between x = 60 and 140; its height is
                ' positive only while hl decreases from entry to entry.
                kl = dsou(0).hl - dsou(j).hl
                y1 = yr * kl + 65

                x2 = 140
                kl = dsou(0).hl - dsou(j + 1).hl
                y2 = yr * kl + 65
                dr = New SolidBrush(Color.FromArgb(255, cs.Red, cs.Green, cs.Blue))
                g.FillRectangle(dr, x1, y1, x2 - x1, y2 - y1)
                g.DrawRectangle(pn, x1, y1, x2 - x1, y2 - y1)
                dr.Dispose()

                Dim WW As Double

                'ズレライン
                If FLIP_SW Then


                    ' Draws a dashed line at each of the dsou_cnt_F mslv_F values that lies at
                    ' least 0.001 inside the band on both sides, so values on or next to a
                    ' boundary are skipped.
                    For zz As Integer = 0 To dsou_cnt_F - 1
                        '　現在の土層内に限定

                        If (dsou(j).hl - mslv_F(zz)) >= 0.001 And (mslv_F(zz) - dsou(j + 1).hl) >= 0.001 Then
                            Dim wwz As Double

                            wwz = mslv_F(zz)
                            ydr = dsou(0).hl - wwz
                            kk = yr * ydr + 65

                            g.DrawLine(pn1, x1 + 1, kk, x2 - 1, kk)
                        End If
                    Next
                Else

                    ' Otherwise dashed lines repeat every sb below the band top until reaching
                    ' hl(j + 1), which is not drawn: hl(j) = 0, hl(j + 1) = -3 and sb = 1 give
                    ' lines at -1 and -2. The 0.0001 threshold keeps a zero or negative sb from
                    ' looping forever.
                    If dsou(j).sb > 0.0001 Then
                        WW = dsou(j).hl - dsou(j).sb
                        Do
                            If WW <= dsou(j + 1).hl Then Exit Do
                            ydr = dsou(0).hl - WW
                            kk = yr * ydr + 65

                            g.DrawLine(pn1, x1 + 1, kk, x2 - 1, kk)
                            WW = WW + (dsou(j).sb * -1.0)
                        Loop
                    End If
                End If
            Next

            '描画色の設定
            pn.Color = Color.White

            ' Vertical axis at x = 40 from a0 to a1, with a short tick at every whole unit of hl.
            y1 = yr * (dsou(0).hl - a0) + 65
            y2 = yr * (dsou(0).hl - a1) + 65
            g.DrawLine(pn, 40, y1, 40, y2)
            For i As Integer = a1 To a0
                y1 = yr * (dsou(0).hl - i) + 65
                g.DrawLine(pn, 37, y1, 40, y1)
            Next

            For i As Integer = a1 To a0
                ' Each multiple of 10, negative ones included since -10 Mod 10 is 0, gets a longer
                ' tick and a label padded on the left to five characters, so -10 becomes two
                ' spaces then "-10".
                If i Mod 10 = 0 Then
                    y1 = yr * (dsou(0).hl - i) + 65
                    Len(Format(i, "###0"))
                    g.DrawString(Space(5 - Len(Format(i, "###0"))) & (i).ToString(), fo1, Brushes.White, 0, y1 - 5)
                    g.DrawLine(pn, 35, y1, 43, y1)
                End If
            Next

            'N値の柱状図の表示
            x1 = 50
            x2 = 54
            ' The aqua strip runs from detc.wl down to the last hl, at x = 50 to 54 beside the
            ' axis.
            y1 = yr * (dsou(0).hl - detc.wl) + 65
            y2 = yr * (dsou(0).hl - dsou(dcnt.ds - 1).hl) + 65
            g.FillRectangle(Brushes.Aqua, x1, y1, x2 - x1, y2 - y1)


            pn1.Color = Color.Gray
            y1 = yr * (dsou(0).hl - dsou(0).hl) + 65
            y2 = yr * (dsou(0).hl - dsou(dcnt.ds - 1).hl) + 65
            ' A box 80 px wide at x = 155 to 235 spans the full column height, with dashed lines
            ' every 16 px ((235 - 155) \ 5, integer division).
            g.DrawLine(pn, 155, y1, 235, y1)
            g.DrawLine(pn, 155, y2, 235, y2)

            g.DrawLine(pn, 155, y1, 155, y2)
            g.DrawLine(pn, 235, y1, 235, y2)

            g.DrawLine(pn1, 155 + 1 * ((235 - 155) \ 5), y1 + 1, 155 + 1 * ((235 - 155) \ 5), y2)
            g.DrawLine(pn1, 155 + 2 * ((235 - 155) \ 5), y1 + 1, 155 + 2 * ((235 - 155) \ 5), y2)
            g.DrawLine(pn1, 155 + 3 * ((235 - 155) \ 5), y1 + 1, 155 + 3 * ((235 - 155) \ 5), y2)
            g.DrawLine(pn1, 155 + 4 * ((235 - 155) \ 5), y1 + 1, 155 + 4 * ((235 - 155) \ 5), y2)


            ' The 0 and 50 labels at the box edges fit 1.6 px per unit of nti (80 / 50). Unlike
            ' hl, snd is multiplied by yr directly, so it is read as a distance below the top at y
            ' = 65. Lines join the ns points pairwise, then red dots are drawn over them.
            For i = 0 To dcnt.ns - 2
                x1 = 155 + 1.6 * deki(i).nti
                x2 = 155 + 1.6 * deki(i + 1).nti
                y1 = yr * deki(i).snd + 65
                y2 = yr * deki(i + 1).snd + 65
                g.DrawLine(pn, x1, y1, x2, y2)
            Next
            For i = 0 To dcnt.ns - 1
                x1 = 155 + 1.6 * deki(i).nti
                y1 = yr * deki(i).snd + 65
                g.FillEllipse(Brushes.Red, x1 - 3, y1 - 3, 6, 6)
                g.DrawEllipse(Pens.White, x1 - 3, y1 - 3, 6, 6)
            Next

            pn1.Color = Color.White
            ' When detc.tsw is set, a solid white line marks detc.tihyou across the box; pn1 was
            ' switched from dashed gray to white just before.
            If detc.tsw Then
                y1 = yr * (dsou(0).hl - detc.tihyou) + 65
                g.DrawLine(pn1, 155 + 1, y1, 235 - 1, y1)
            End If

            g.DrawString("土層", fo1, Brushes.White, 85, 20)
            g.DrawString("N値", fo1, Brushes.White, 185, 20)
            g.DrawString("0", fo1, Brushes.White, 150, 50)
            g.DrawString("50", fo1, Brushes.White, 230, 50)

            ' jk is shown only above 0.0001, right-aligned together with its unit to 12
            ' characters.
            If detc.jk > 0.0001 Then
                g.DrawString(Space(12 - Len(Format(detc.jk, "###0.000") & "kN/m2")) & Format(detc.jk, "###0.000") & "kN/m2", fo1, Brushes.Yellow, 60, 50)
            End If

            Pic_柱状図.Refresh()
            pn.Dispose()
            pn1.Dispose()

        End If
    End Sub

    '----------------------------
    '　入力地震波形の印刷　20070220
    '----------------------------
    Private Sub myPainting_入力地震波(ByVal g As Graphics)
        Dim pn As Pen = New Pen(Color.Black)
        Dim fo1 As Font = New Font("ＭＳ ゴシック", 9)
        Dim mq As Double
        Dim mqj As Integer
        Dim i, xm, irainum As Integer
        Dim x1, y1, x2, y2 As Integer
        Dim wx1, wy1, wx2, wy2 As Double
        Dim kw1, ky1, kx1 As Double
        Dim ky2, kx2, kx3, ky3 As Double
        Dim iw1 As Long

        g.Clear(Color.White)
        Pic_入力地震波.Refresh()

        ' Fewer than two samples cannot make a segment, so the panel is left cleared.
        If dcnt.ws <= 1 Then pn.Dispose() : fo1.Dispose() : Exit Sub
        '最大値と最大時間の検索
        mq = 0 : xm = 0
        ' xm becomes the largest absolute sample, rounded to an Integer by CInt.
        For i = 0 To dcnt.ws - 1
            If xm < System.Math.Abs(dwav.dat(i)) Then
                xm = CInt(System.Math.Abs(dwav.dat(i)))
            End If
        Next

        kw1 = 1.0

        ' When max_sw is 1, each plotted dwav sample is multiplied by kw1 = max / xm so the drawn
        ' peak equals dwav.max, and that value becomes the peak used for scaling.
        If dwav.max_sw = 1 Then
            kw1 = dwav.max / xm
            xm = CInt(dwav.max)
        End If

        ' mq is the first multiple of 100 strictly above xm, so 345 and 300 both give 400. For xm
        ' of 2000 or more the search is redone in steps of 1000, so 2345 gives 3000.
        For i = 0 To 10000 Step 100
            If i * 1.0 > xm Then
                mq = i * 1.0
                Exit For
            End If
        Next
        If xm >= 2000 Then
            For i = 0 To 10000 Step 1000
                If i * 1.0 > xm Then
                    mq = i * 1.0
                    Exit For
                End If
            Next
        End If

        iw1 = 0
        ' iw1 is the smallest multiple of 10 seconds not below the truncated duration ws × tim;
        ' for example, 2000 samples at 0.01 s give 20. A duration under one second (truncated to
        ' 0) or beyond 3600 leaves iw1 at 0, and the method exits.
        For i = 0 To 3600 Step 10
            If Int(dcnt.ws * dwav.tim) <= i Then
                iw1 = i
                Exit For
            End If
        Next

        If iw1 = 0 Then pn.Dispose() : fo1.Dispose() : Exit Sub
        lbl_title.Text = dwav.title
        ' 800 px span iw1 seconds and 150 px span mq on each side of the baseline wy1 = 159, so
        ' ±mq lands at y = 9 and y = 309.
        kx1 = 800.0 / iw1
        ky1 = 150.0 / mq            '方向を考える
        wx1 = 14                       '基準位置座標
        wy1 = 159

        Dim ff1 As String

        ' When a file named SMAC_OUT exists, ws comma-separated Shift_JIS lines are read from it
        ' and the second field of each is taken with Val; the Finally closes the reader even if a
        ' line fails.
        If Dir("SMAC_OUT") <> "" Then
            Dim wav(dcnt.ws) As Double
            Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader("SMAC_OUT", System.Text.Encoding.GetEncoding("shift_jis"))
            Try
                For i = 0 To dcnt.ws - 1
                    Dim getRec As String = sr.ReadLine()
                    Dim items As String() = getRec.Split(","c)
                    wav(i) = Val(items(1))
                Next
            Finally
                sr.Close()
            End Try

            ' With the file present, the dwav trace is drawn in gray underneath, then the file
            ' values in blue on the same scales but without the kw1 factor.
            pn.Color = Color.Gray
            For i = 0 To dcnt.ws - 2
                x1 = CInt(wx1 + kx1 * (i * dwav.tim))
                x2 = CInt(wx1 + kx1 * ((i + 1) * dwav.tim))
                y1 = CInt(wy1 - ky1 * dwav.dat(i) * kw1)
                y2 = CInt(wy1 - ky1 * dwav.dat(i + 1) * kw1)
                g.DrawLine(pn, x1, y1, x2, y2)
            Next

            pn.Color = Color.Blue
            For i = 0 To dcnt.ws - 2
                x1 = CInt(wx1 + kx1 * (i * dwav.tim))
                x2 = CInt(wx1 + kx1 * ((i + 1) * dwav.tim))
                y1 = CInt(wy1 - ky1 * wav(i))
                y2 = CInt(wy1 - ky1 * wav(i + 1))
                g.DrawLine(pn, x1, y1, x2, y2)
            Next

            ' Finds the file value with the largest magnitude, keeping its sign; w2 stays 0 when
            ' wav(0) is already the largest, so its time is reported as 0.
            Dim w1 As Double, w2 As Integer
            w1 = wav(0)
            For i = 0 To dcnt.ws - 1
                If Math.Abs(w1) < Math.Abs(wav(i)) Then
                    w1 = wav(i)
                    w2 = i
                End If
            Next


            g.DrawString("  SMAC相当 " + Format(w1, "####0.000") + "gal", fo1, Brushes.Blue, 670, 280)
            g.DrawString("      時間 " + Format(w2 * dwav.tim, "") + "sec", fo1, Brushes.Blue, 670, 280 + 14)

        Else
            '描画色の設定
            pn.Color = Color.Black

            For i = 0 To dcnt.ws - 2
                x1 = CInt(wx1 + kx1 * (i * dwav.tim))
                x2 = CInt(wx1 + kx1 * ((i + 1) * dwav.tim))
                y1 = CInt(wy1 - ky1 * dwav.dat(i) * kw1)
                y2 = CInt(wy1 - ky1 * dwav.dat(i + 1) * kw1)
                g.DrawLine(pn, x1, y1, x2, y2)
            Next
        End If

        ' The text block at x = 670 reports the stored max_wav and max_tim fields rather than
        ' values measured from the drawn trace.
        g.DrawString("最大加速度 " + Format(dwav.max_wav, "####0.000") + "gal", fo1, Brushes.Black, 670, 10)
        g.DrawString("      時間 " + Format(dwav.max_tim, "") + "sec", fo1, Brushes.Black, 670, 24)
        g.DrawString("  データ数 " + Format(dcnt.ws, "") + "個", fo1, Brushes.Black, 670, 38)
        g.DrawString("      間隔 " + Format(dwav.tim, "") + "sec", fo1, Brushes.Black, 670, 52)
        If dwav.max_sw = 1 Then
            ff1 = Format(Val(dwav.max), "")
            If InStr(1, ff1, ".") = 0 Or Len(ff1) - InStr(1, ff1, ".") < 3 Then
                ff1 = Format(Val(dwav.max), "0.000")
            End If
            ' The converted maximum is printed with a minus sign prefixed when max_wav is
            ' negative.
            If dwav.max_wav < 0 Then
                g.DrawString("変換最大値 -" + Format(dwav.max, "####0.000") + "gal", fo1, Brushes.Red, 670, 66)
            Else
                g.DrawString("変換最大値 " + Format(dwav.max, "####0.000") + "gal", fo1, Brushes.Red, 670, 66)
            End If
        End If

        Pic_入力地震波.Refresh()
        pn.Dispose()
        fo1.Dispose()
    End Sub

#End Region

#Region " Class変数の定義 "
#End Region

#Region "入力地震波軸値"
    Private Sub myPainting_入力地震波軸値(ByVal g As Graphics)
        Dim pn As Pen = New Pen(Color.Black)
        Dim mq As Double
        Dim mqj As Integer
        Dim i, xm, irainum As Integer
        Dim x1, y1, x2, y2 As Integer
        Dim wx1, wy1, wx2, wy2 As Double
        Dim kw1, ky1, kx1 As Double
        Dim ky2, kx2, kx3, ky3 As Double
        Dim iw1 As Long

        g.Clear(Color.Gainsboro)
        Pic_入力地震波軸値.Refresh()

        ' Repeats the early exit and the xm, kw1, mq and iw1 calculations of myPainting_入力地震波 so
        ' that this strip's labels line up with that trace; a change to one calculation must be
        ' made in both.
        If dcnt.ws <= 1 Then pn.Dispose() : Exit Sub
        '最大値と最大時間の検索
        mq = 0 : xm = 0
        For i = 0 To dcnt.ws - 1
            If xm < System.Math.Abs(dwav.dat(i)) Then
                xm = CInt(System.Math.Abs(dwav.dat(i)))
            End If
        Next

        kw1 = 1.0

        If dwav.max_sw = 1 Then
            kw1 = dwav.max / xm
            xm = CInt(dwav.max)
        End If

        For i = 0 To 10000 Step 100
            If i * 1.0 > xm Then
                mq = i * 1.0
                Exit For
            End If
        Next
        If xm >= 2000 Then
            For i = 0 To 10000 Step 1000
                If i * 1.0 > xm Then
                    mq = i * 1.0
                    Exit For
                End If
            Next
        End If

        'ここで時間を決める
        iw1 = 0
        For i = 0 To 3600 Step 10
            If Int(dcnt.ws * dwav.tim) <= i Then
                iw1 = i
                Exit For
            End If
        Next

        ' The time origin here is x = 67, and 800 px again span iw1 seconds, so the tick spacing
        ' matches the trace.
        kx1 = 800.0 / iw1
        ky1 = 150.0 / Int(mq)            '方向を考える
        wx1 = 67                       '基準位置座標
        wy1 = 356

        If iw1 = 0 Then
            pn.Dispose()
            Exit Sub
        End If

        Dim fo1 As Font = New Font("ＭＳ ゴシック", 9)
        g.DrawLine(pn, 67, 356, 867, 356)
        Dim dstep As Integer
        ' A tick and a right-aligned label every 10 seconds from 0 to iw1; with iw1 = 20, the
        ' labels 0, 10 and 20 sit at x = 67, 467 and 867.
        For i = 0 To iw1 Step 10
            x1 = CInt(wx1 + kx1 * i)
            y1 = CInt(wy1)
            g.DrawLine(pn, x1, y1, x1, y1 + 6)
            Len(Format(i, "###0"))
            g.DrawString(Space(5 - Len(Format(i, "###0"))) & (i).ToString(), fo1, Brushes.Black, x1 - 26, y1 + 8)
        Next


        ' The label step depends on scale: 50 up to 200, 100 up to 400 and below 2000, and 1000
        ' from 2000 on; mq = 400 therefore gives nine labels, from -400 to 400.
        If Int(mq) <= 200 Then
            dstep = 50
        ElseIf Int(mq) <= 400 Then
            dstep = 100
        ElseIf Int(mq) >= 2000 Then
            dstep = 1000
        Else
            dstep = 100
        End If

        ' Amplitude labels are centered on y = 194 at 150 px per mq, so ±mq lands on the axis ends
        ' at 44 and 344; with mq = 400, each step of 100 moves 37.5 px.
        wx1 = 50
        wy1 = 194
        g.DrawLine(pn, CInt(wx1), 344 - 300, CInt(wx1), 344)
        Dim strout As String
        For i = Int(-mq) To Int(mq) Step dstep
            x1 = CInt(wx1)
            y1 = CInt(wy1 - ky1 * i)
            g.DrawLine(pn, x1, y1, x1 - 6, y1)
            Len(Format(i, "####0"))
            strout = Space(6 - Len(Format(i, "####0"))) & (i).ToString
            g.DrawString(strout, fo1, Brushes.Black, x1 - 45, y1 - 5)
        Next

        g.DrawString("(gal)", fo1, Brushes.Black, x1 - 35, 344 - 321)
        g.DrawString("(秒)", fo1, Brushes.Black, 874, 344 + 20)


        Pic_入力地震波軸値.Refresh()
        ' Txt_0503 receives the full-scale value mq computed here.
        Txt_0503.Text = mq.ToString
        pn.Dispose()
        fo1.Dispose()
    End Sub
#End Region

End Class
