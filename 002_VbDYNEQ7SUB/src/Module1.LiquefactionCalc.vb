' Helper routines for the FLIP input-data output. There is a fixed-width text padder, and two
' routines that walk the layer table dsou down to a depth, summing each layer's thickness times ra
' above detc.wl and times rs below it. A point (x, y) is located against fixed polygons by an
' angle-sum test (kchk_naigai using funAtn2), and fl_point turns it into a ratio capped at 2.0
' using piecewise-linear boundaries from fl_point3, fl_point4 and fl_point2, storing the boundary
' values in deki or deki_F. FLIP_DT33 and FLIP_mode_check both read DYN_PATH\FLIP解析\FLIP_CAL.dat
' in Shift_JIS; FLIP_DT33 rewrites it in place.
Option Strict Off
Option Explicit On

Imports System.Text

Partial Module Module1
    '現在はVer7.2Brの情報が入ったDYNEQ7.bas-----------------------------------------------------------
    '管理コード 133014-------------------------------------------------------------------------
    '最終作成日2013.10.25(FLIP解析への対応version)------------------------------------
    '動的解析入力データ出力 FLIP用モジュール
    '最終作成日2013.11.18

    'パスのデクラレ
    Function moji(ByVal ms As Integer, ByVal mj As String) As String
        ' Right-aligns mj in a field ms characters wide by padding spaces on the left, so ms must
        ' be at least Len(mj) or Space gets a negative count; for example, moji(6, "12") gives "
        ' 12".
        moji = Space(ms - Len(mj)) & mj
    End Function
    ' 境界条件付近の節点水位計算(土圧計算用)
    Function ns_jyousai(ByVal snd As Double) As Double
        ' Sums the products of layer thickness times ra or rs from the top of dsou down to depth
        ' snd, then may adjust the sum for detc.tsw and detc.tihyou.
        Dim pp, dsnd, abc As Double
        Dim x, j As Integer
        ' The sum starts from detc.hosei_jatu rather than zero, so that value is carried into
        ' every result, including when snd is 0.
        pp = detc.hosei_jatu
        x = 0
        dsnd = dsou(x).hl
        ' Turns the depth snd into an elevation on the same scale as dsou().hl, measured down from
        ' the top boundary dsou(0).hl.
        abc = dsnd - snd
        ' Boundaries dsou(j).hl must fall as j grows, with dsou(j+1) as layer j's bottom, so dsou
        ' needs ds+1 entries; if abc lies below the last bottom, every layer is added in full and
        ' the loop ends without Exit For.
        For j = 0 To dcnt.ds - 1
            If abc < dsou(j + 1).hl Then
                ' For a layer wholly above detc.wl, thickness times ra; wholly below, times rs; a
                ' layer straddling detc.wl is split there; for example, with hl 6 to 2 and wl 5,
                ' it gives 1*ra plus 4*rs.
                If dsou(j).hl > detc.wl And dsou(j + 1).hl >= detc.wl Then
                    pp = pp + (dsou(j).hl - dsou(j + 1).hl) * dsou(j).ra
                ElseIf dsou(j).hl <= detc.wl And dsou(j + 1).hl < detc.wl Then
                    pp = pp + (dsou(j).hl - dsou(j + 1).hl) * dsou(j).rs
                Else
                    pp = pp + (dsou(j).hl - detc.wl) * dsou(j).ra
                    pp = pp + (detc.wl - dsou(j + 1).hl) * dsou(j).rs
                End If
            Else
                ' Layer j contains abc, so only the part from its top down to abc counts, split at
                ' detc.wl the same way, and the walk stops; for example, with hl 10, 6, 2, wl 5
                ' and abc 4, the result is hosei_jatu+4*ra0+1*ra1+1*rs1.
                If dsou(j).hl > detc.wl And dsou(j + 1).hl >= detc.wl Then
                    pp = pp + (dsou(j).hl - abc) * dsou(j).ra
                    Exit For
                ElseIf dsou(j).hl <= detc.wl And dsou(j + 1).hl < detc.wl Then
                    pp = pp + (dsou(j).hl - abc) * dsou(j).rs
                    Exit For
                Else
                    If abc >= detc.wl Then
                        pp = pp + (dsou(j).hl - abc) * dsou(j).ra
                        Exit For
                    Else
                        pp = pp + (dsou(j).hl - detc.wl) * dsou(j).ra
                        pp = pp + (detc.wl - abc) * dsou(j).rs
                        Exit For
                    End If
                End If
            End If
        Next
        '液状化対応時に対応
        If detc.tsw <> 0 And abc <= detc.tihyou Then '境界条件の時の表示     '液状化対応時に対応
            ' When detc.tsw is set and abc is at or below detc.tihyou, the same walk is run down
            ' to tihyou and subtracted, leaving hosei_jatu plus only the part between tihyou and
            ' abc.
            abc = detc.tihyou
            For j = 0 To dcnt.ds - 1
                If abc < dsou(j + 1).hl Then
                    If dsou(j).hl > detc.wl And dsou(j + 1).hl >= detc.wl Then
                        pp = pp - (dsou(j).hl - dsou(j + 1).hl) * dsou(j).ra
                    ElseIf dsou(j).hl <= detc.wl And dsou(j + 1).hl < detc.wl Then
                        pp = pp - (dsou(j).hl - dsou(j + 1).hl) * dsou(j).rs
                    Else
                        pp = pp - (dsou(j).hl - detc.wl) * dsou(j).ra
                        pp = pp - (detc.wl - dsou(j + 1).hl) * dsou(j).rs
                    End If
                Else
                    If dsou(j).hl > detc.wl And dsou(j + 1).hl >= detc.wl Then
                        pp = pp - (dsou(j).hl - abc) * dsou(j).ra
                        Exit For
                    ElseIf dsou(j).hl <= detc.wl And dsou(j + 1).hl < detc.wl Then
                        pp = pp - (dsou(j).hl - abc) * dsou(j).rs
                        Exit For
                    Else
                        If abc >= detc.wl Then
                            pp = pp - (dsou(j).hl - abc) * dsou(j).ra
                            Exit For
                        Else
                            pp = pp - (dsou(j).hl - detc.wl) * dsou(j).ra
                            pp = pp - (detc.wl - abc) * dsou(j).rs
                            Exit For
                        End If
                    End If
                End If
            Next
        ElseIf detc.tsw <> 0 And abc > detc.tihyou Then
            ' With detc.tsw set and abc above detc.tihyou, the result is zero and hosei_jatu is
            ' dropped as well.
            pp = 0.0#
        End If

        ns_jyousai = pp

    End Function
    ''' <summary>
    ''' Same layer walk as ns_jyousai, but it starts from detc.jk and never applies the detc.tsw and
    ''' detc.tihyou adjustment.
    ''' </summary>
    Function ns_jyousai2(ByVal snd As Double) As Double
        Dim pp, dsnd, abc As Double
        Dim x, j As Integer
        pp = detc.jk
        x = 0
        dsnd = dsou(x).hl
        abc = dsnd - snd

        For j = 0 To dcnt.ds - 1
            If abc < dsou(j + 1).hl Then
                If dsou(j).hl > detc.wl And dsou(j + 1).hl >= detc.wl Then
                    pp = pp + (dsou(j).hl - dsou(j + 1).hl) * dsou(j).ra
                ElseIf dsou(j).hl <= detc.wl And dsou(j + 1).hl < detc.wl Then
                    pp = pp + (dsou(j).hl - dsou(j + 1).hl) * dsou(j).rs
                Else
                    pp = pp + (dsou(j).hl - detc.wl) * dsou(j).ra
                    pp = pp + (detc.wl - dsou(j + 1).hl) * dsou(j).rs
                End If
            Else
                If dsou(j).hl > detc.wl And dsou(j + 1).hl >= detc.wl Then
                    pp = pp + (dsou(j).hl - abc) * dsou(j).ra
                    Exit For
                ElseIf dsou(j).hl <= detc.wl And dsou(j + 1).hl < detc.wl Then
                    pp = pp + (dsou(j).hl - abc) * dsou(j).rs
                    Exit For
                Else
                    If abc >= detc.wl Then
                        pp = pp + (dsou(j).hl - abc) * dsou(j).ra
                        Exit For
                    Else
                        pp = pp + (dsou(j).hl - detc.wl) * dsou(j).ra
                        pp = pp + (detc.wl - abc) * dsou(j).rs
                        Exit For
                    End If
                End If
            End If
        Next
        ns_jyousai2 = pp
    End Function
    ' 杭先端の入力区分
    Function eki_point(ByVal sno As Integer, ByVal x As Double, ByVal y As Double) As Integer
        ' Returns 1 to 4 for the first of four fixed polygons that contain (x, y), or 0 for none;
        ' sno is not used. kchk_naigai closes each polygon with the element at index cnt, which is
        ' left unset here and so keeps its default 0, matching the (0,0) first vertex.
        Dim eki_x1(10), eki_y1(10) As Single
        Dim eki_x2(10), eki_y2(10) As Single
        Dim eki_x3(10), eki_y3(10) As Single
        Dim eki_x4(10), eki_y4(10) As Single

        eki_x1(0) = 0.0
        eki_y1(0) = 0.0

        eki_x1(1) = 150.0
        eki_y1(1) = 7.0

        eki_x1(2) = 450.0
        eki_y1(2) = 16.0

        eki_x1(3) = 600.0
        eki_y1(3) = 16.0

        eki_x1(4) = 600.0
        eki_y1(4) = 0.0
        '---
        eki_x2(0) = 0.0
        eki_y2(0) = 0.0

        eki_x2(1) = 100.0
        eki_y2(1) = 7.0

        eki_x2(2) = 300.0
        eki_y2(2) = 16.0

        eki_x2(3) = 450.0
        eki_y2(3) = 16.0

        eki_x2(4) = 150.0
        eki_y2(4) = 7.0
        '---
        eki_x3(0) = 0.0
        eki_y3(0) = 0.0
        eki_x3(1) = 66.0
        eki_y3(1) = 7.0
        eki_x3(2) = 333.0
        eki_y3(2) = 25.0
        eki_x3(3) = 600.0
        eki_y3(3) = 25.0
        eki_x3(4) = 600.0
        eki_y3(4) = 16.0
        eki_x3(5) = 300.0
        eki_y3(5) = 16.0
        eki_x3(6) = 100.0
        eki_y3(6) = 7.0
        '---
        eki_x4(0) = 0.0
        eki_y4(0) = 0.0
        eki_x4(1) = 0.0
        eki_y4(1) = 30.0
        eki_x4(2) = 600.0
        eki_y4(2) = 30.0
        eki_x4(3) = 600.0
        eki_y4(3) = 25.0
        eki_x4(4) = 333.0
        eki_y4(4) = 25.0
        eki_x4(5) = 66.0
        eki_y4(5) = 7.0
        '---
        If kchk_naigai(x, y, eki_x1, eki_y1, 5) = 1 Then
            eki_point = 1
        ElseIf kchk_naigai(x, y, eki_x2, eki_y2, 5) = 1 Then
            eki_point = 2
        ElseIf kchk_naigai(x, y, eki_x3, eki_y3, 7) = 1 Then
            eki_point = 3
        ElseIf kchk_naigai(x, y, eki_x4, eki_y4, 6) = 1 Then
            eki_point = 4
        Else
            eki_point = 0
        End If
    End Function
    ' 杭先端の先端係数
    Function fl_point(ByVal sno As Integer, ByVal x As Double, ByVal y As Double, ByVal Sw As Integer) As Double
        ' Computes a ratio from the point's place relative to a boundary through (0,0), (100,7)
        ' and (300,16), caps it at 2.0, and may replace it with a value from polygon 5;
        ' deki(sno-1) or deki_F(sno-1) receives the boundary value, with -1 in the field that was
        ' not used.
        Dim eki_x1(10), eki_y1(10) As Single
        Dim eki_x2(10), eki_y2(10) As Single
        Dim eki_x3(10), eki_y3(10) As Single
        Dim eki_x4(10), eki_y4(10) As Single
        Dim eki_x5(10), eki_y5(10) As Single
        Dim hs As Double
        ' ---------
        eki_x1(0) = 0.0
        eki_y1(0) = 0.0

        eki_x1(1) = 150.0
        eki_y1(1) = 7.0

        eki_x1(2) = 450.0
        eki_y1(2) = 16.0

        eki_x1(3) = 600.0
        eki_y1(3) = 16.0

        eki_x1(4) = 600.0
        eki_y1(4) = 0.0

        eki_x1(5) = 0.0
        eki_y1(5) = 0.0
        '---
        eki_x2(0) = 0.0
        eki_y2(0) = 0.0

        eki_x2(1) = 100.0
        eki_y2(1) = 7.0

        eki_x2(2) = 300.0
        eki_y2(2) = 16.0

        eki_x2(3) = 450.0
        eki_y2(3) = 16.0

        eki_x2(4) = 150.0
        eki_y2(4) = 7.0

        eki_x2(5) = 0.0
        eki_y2(5) = 0.0
        '---
        eki_x3(0) = 0.0
        eki_y3(0) = 0.0
        eki_x3(1) = 66.0
        eki_y3(1) = 7.0
        eki_x3(2) = 333.0
        eki_y3(2) = 25.0
        eki_x3(3) = 600.0
        eki_y3(3) = 25.0
        eki_x3(4) = 600.0
        eki_y3(4) = 16.0
        eki_x3(5) = 300.0
        eki_y3(5) = 16.0
        eki_x3(6) = 100.0
        eki_y3(6) = 7.0
        eki_x3(7) = 0.0
        eki_y3(7) = 0.0
        '---
        eki_x4(0) = 0.0
        eki_y4(0) = 0.0
        eki_x4(1) = 0.0
        eki_y4(1) = 30.0
        eki_x4(2) = 600.0
        eki_y4(2) = 30.0
        eki_x4(3) = 600.0
        eki_y4(3) = 25.0
        eki_x4(4) = 333.0
        eki_y4(4) = 25.0
        eki_x4(5) = 66.0
        eki_y4(5) = 7.0
        eki_x4(6) = 0.0
        eki_y4(6) = 0.0

        eki_x5(0) = 0.0
        eki_y5(0) = 0.0
        eki_x5(1) = 66.0
        eki_y5(1) = 7.0
        eki_x5(2) = 333.0
        eki_y5(2) = 25.0
        eki_x5(3) = 600.0
        eki_y5(3) = 25.0
        eki_x5(4) = 600.0
        eki_y5(4) = 0.0
        eki_x5(5) = 0.0
        eki_y5(5) = 0.0

        ' Sw chooses the record: 0 writes deki GN/GA, 1 writes deki HGN/HGA, and any other value
        ' writes deki_F HGN/HGA.
        If y >= 16.0 Then
            hs = fl_point3(x, y)
            If Sw = 0 Then
                deki(sno - 1).GN = hs : deki(sno - 1).GA = -1.0
            ElseIf Sw = 1 Then
                deki(sno - 1).HGN = hs : deki(sno - 1).HGA = -1.0
            Else
                deki_F(sno - 1).HGN = hs : deki_F(sno - 1).HGA = -1.0
            End If
            ' At y >= 16 the boundary height at x comes from fl_point3; for example, x=200 and
            ' y=20 give hs=11.5 and a ratio of 20/11.5, about 1.74.
            fl_point = y / hs
        Else
            hs = fl_point4(x, y)
            If Sw = 0 Then
                deki(sno - 1).GA = hs : deki(sno - 1).GN = -1.0
            ElseIf Sw = 1 Then
                deki(sno - 1).HGA = hs : deki(sno - 1).HGN = -1.0
            Else
                deki_F(sno - 1).HGA = hs : deki_F(sno - 1).HGN = -1.0
            End If
            ' Below y=16 the boundary's x at that height comes from fl_point4; for example, x=200
            ' and y=10 give hs=166.7 and a ratio of 166.7/200, about 0.83.
            fl_point = hs / x
        End If

        ' Values of 2.0 or more are held at 2.0, and this cap is applied before the override
        ' below.
        If fl_point >= 2.0 Then fl_point = 2.0

        ' The flag is read from deki even when Sw sends the stored values to deki_F; the override
        ' gives 1.0 plus half of fl_point2's fraction, so it lies between 1.0 and 1.5 when that
        ' fraction is in 0 to 1.
        If deki(sno - 1).k_34 = 1 Then
            If 1 = kchk_naigai(x, y, eki_x1, eki_y1, 5) Or 1 = kchk_naigai(x, y, eki_x2, eki_y2, 5) Or 1 = kchk_naigai(x, y, eki_x3, eki_y3, 7) Then
                hs = fl_point2(sno, Sw, x, y, eki_x5, eki_y5, 5)
                fl_point = 1.0 + 0.5 * hs
            End If
        End If

    End Function
    ' 杭先端の先端係数
    Function fl_point4(ByVal mx As Double, ByVal my As Double) As Double
        ' Maps a height my to x on the boundary: my below 7 is scaled onto 0 to 100, and 7 to 16
        ' onto 100 to 300; for example, my=10 gives 166.7. Heights above 16 keep extending the
        ' same line, and mx is not used.
        Dim EqNzr As Double
        If my >= 7.0 Then
            EqNzr = (my - 7.0) / 9.0 * 200.0 + 100.0
        Else
            EqNzr = my / 7.0 * 100.0
        End If
        fl_point4 = EqNzr
    End Function
    ' 杭先端の先端係数
    Function fl_point3(ByVal mx As Double, ByVal my As Double) As Double
        ' Maps an x to the boundary height: 0 to 100 onto 0 to 7, 100 to 300 onto 7 to 16, and 16
        ' from 300 onward; for example, mx=200 gives 11.5. my is not used.
        Dim EqNzr As Double
        If mx >= 300.0 Then
            EqNzr = 16.0#
        ElseIf mx >= 100.0 Then
            EqNzr = (mx - 100.0) / 200.0 * 9.0 + 7.0
        Else
            EqNzr = mx / 100.0 * 7.0
        End If
        fl_point3 = EqNzr
    End Function
    ' 杭先端の先端係数
    Function fl_point2(ByVal sno As Integer, ByVal Sw As Integer, ByVal mx As Double, ByVal my As Double, ByVal xx() As Single, ByVal yy() As Single, ByVal cnt As Integer) As Double
        ' Casts the vertical segment x=mx from y=-100 to 100 against each edge of the polygon
        ' xx/yy, whose closing vertex sits at index cnt, then returns how far my sits above the
        ' lower crossing as a fraction of the gap between the first two crossings.
        Dim i As Integer, jj As Integer, uwa As Double, sita As Double, swi As Double, x1 As Double, y1 As Double
        Dim xkou(5) As Double
        '
        uwa = -100.0 : sita = 100.0
        '
        jj = 0
        For i = 0 To cnt - 1
            ' For each edge where funCal_ktn returns 0, its y1 is stored as a crossing height, in
            ' edge order; xkou holds six entries.
            If 0 = funCal_ktn(mx, uwa, mx, sita, xx(i) * 1.0R, yy(i) * 1.0R, xx(i + 1) * 1.0R, yy(i + 1) * 1.0R, x1, y1) Then
                xkou(jj) = y1
                jj = jj + 1
            End If
        Next
        ' With a single crossing, both entries match; with no crossing, both stay 0.
        If jj = 1 Then
            xkou(1) = xkou(0) ' 接点が一つしかないとき
        End If
        If xkou(0) > xkou(1) Then
            swi = xkou(1)
        Else
            swi = xkou(0)
        End If
        ' Equals (my - lower)/|gap|; for polygon 5 at mx=300 the crossings are 0 and about 22.78,
        ' so my=11.39 gives 0.5 and fl_point then returns 1.25.
        fl_point2 = 1.0 / (Math.Abs(xkou(0) - xkou(1)) / (my - swi))
        ' Both stored values of the record chosen by Sw are set to -1 whenever this fraction is
        ' used.
        If Sw = 0 Then
            deki(sno - 1).GA = -1.0 : deki(sno - 1).GN = -1.0
        ElseIf Sw = 1 Then
            deki(sno - 1).HGA = -1.0 : deki(sno - 1).HGN = -1.0
        Else
            deki_F(sno - 1).HGA = -1.0 : deki_F(sno - 1).HGN = -1.0
        End If
    End Function
    ' 杭先端の入力区分
    Function kchk_naigai(ByVal mx As Double, ByVal my As Double, _
                      ByVal xx() As Single, ByVal yy() As Single, ByVal cnt As Integer) As Integer
        ' Point-in-polygon test by angle sum: the signed turn of the direction from (mx, my) to
        ' each vertex is added over edges i to i+1 for i below cnt. About 2π gives 1 (inside),
        ' about 0 gives -1 (outside), and anything else gives -2, as for a point on an edge, where
        ' the sum is near π.
        Dim dif, A1, A2, sou As Double, i, i1, i2 As Integer

        sou = 0.0#
        For i = 0 To cnt - 1
            i1 = i : i2 = i1 + 1            ' 1を忘れない様
            ' funAtn2 gets dy and dx in its (x, y) slots, so the angles are measured with the axes
            ' swapped; that only flips the sum's sign, which the later Math.Abs removes. Negative
            ' angles are moved into 0 to 2π.
            A1 = funAtn2(yy(i1) - my, xx(i1) - mx) : If A1 < 0.0 Then A1 = 6.28318530717958 + A1
            A2 = funAtn2(yy(i2) - my, xx(i2) - mx) : If A2 < 0.0 Then A2 = 6.28318530717958 + A2
            ' Each step is wrapped into -π to π so the sum counts real turning and not the jump
            ' across the 0/2π seam.
            dif = A1 - A2 : If dif < -3.14159265358979 Then dif = dif + 6.28318530717958
            If dif > 3.14159265358979 Then dif = dif - 6.28318530717958
            sou = sou + dif
        Next i
        sou = Math.Abs(sou)
        '
        If Math.Abs(sou - 6.28318530717958) < 0.001 Then  ' 2009.04.13
            kchk_naigai = 1 ' 内部
        ElseIf Math.Abs(sou - 0.0) < 0.001 Then
            kchk_naigai = -1 ' 外部
        Else
            kchk_naigai = -2 ' 内外判定不能
        End If
    End Function
    '
    Function funAtn2(ByVal x As Double, ByVal y As Double) As Double
        ' Angle of the vector (x, y) in -PAI to PAI, with arguments in (x, y) order, unlike
        ' Math.Atan2(y, x); the tangent is taken over the larger component so the division never
        ' blows up.
        Dim zx As Double, zz As Double
        ' When both components are within 0.001 of zero, no direction exists and the marker -100
        ' is returned instead of an angle.
        If Math.Abs(x) <= 0.001 And Math.Abs(y) <= 0.001 Then
            funAtn2 = -100.0
        ElseIf Math.Abs(x) >= Math.Abs(y) Then
            ' For x < 0 the half-turn is added or removed by sign; for example, funAtn2(-1, 1)
            ' gives -π/4 + PAI, which is 3π/4.
            zx = Math.Atan(y / x)
            If x < 0.0 Then
                If zx <= 0.0 Then
                    zx = zx + PAI
                Else
                    zx = zx - PAI
                End If
            End If
            funAtn2 = zx
        Else
            ' When |y| > |x|, the angle is PAI/2 minus atan(x/y), moved down by PAI for y < 0; for
            ' example, funAtn2(0, -1) gives -PAI/2.
            zz = Math.Atan(x / y)
            zx = (PAI / 2.0) - zz
            If y < 0.0 Then
                If zx <= 0.0 Then
                    zx = zx + PAI
                Else
                    zx = zx - PAI
                End If
            End If
            funAtn2 = zx
        End If
    End Function
    Public Sub FLIP_DT33()
        ' Rewrites FLIP_CAL.dat in place: lines up to the matching LOOP block are copied, the
        ' block gets one fixed STRS line just before its closing NEXT, and after the block
        ' STNM/STSM lines whose value in columns 21 to 30 is 3 get that 3 changed to 1.
        Dim str, aaa As String
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' The whole file is first copied to FLIP_CAL33.dat, because reopening FLIP_CAL.dat for
        ' writing with append False empties it; the copy is then read back as the source.
        Dim sr As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(DYN_PATH & "\FLIP解析\FLIP_CAL.dat", System.Text.Encoding.GetEncoding("shift_jis"))
        Dim sw As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(DYN_PATH & "\FLIP解析\FLIP_CAL33.dat", False, System.Text.Encoding.GetEncoding("shift_jis"))

        '
        While Not sr.EndOfStream
            aaa = sr.ReadLine()
            sw.WriteLine(aaa)
        End While
        sr.Close()
        sw.Close()
        '
        sr = My.Computer.FileSystem.OpenTextFileReader(DYN_PATH & "\FLIP解析\FLIP_CAL33.dat", System.Text.Encoding.GetEncoding("shift_jis"))
        sw = My.Computer.FileSystem.OpenTextFileWriter(DYN_PATH & "\FLIP解析\FLIP_CAL.dat", False, System.Text.Encoding.GetEncoding("shift_jis"))

        Dim len, cp As Integer

        cp = 0
        While Not sr.EndOfStream
            aaa = sr.ReadLine()
            len = InStr(aaa, "LOOP")
            ' The loop number is matched as a whole space-separated field of the line, so the first
            ' LOOP line holding that number as a field is the one rewritten.
            If len > 0 And Array.IndexOf(aaa.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries), dcnt_F.ws.ToString) >= 0 Then
                ' cp counts open LOOP levels, so that only the NEXT that closes the matched LOOP
                ' ends the block, even with nested LOOP/NEXT pairs inside.
                cp = 1
                sw.WriteLine(aaa)
                While Not sr.EndOfStream
                    aaa = sr.ReadLine()
                    ' Inside the block, only the first four columns decide: LOOP opens a level,
                    ' NEXT closes one, and lines starting with STRS are dropped and not copied.
                    str = Mid(aaa, 1, 4)
                    If str = "NEXT" Then
                        cp = cp - 1
                        If cp = 0 Then
                            ' The replacement STRS line goes directly before the closing NEXT, so
                            ' each matched block holds exactly this one STRS line.
                            sw.WriteLine("STRS               1         3")
                            sw.WriteLine(aaa)
                            GoTo kugiri
                        Else
                            sw.WriteLine(aaa)
                        End If
                    ElseIf str = "LOOP" Then
                        cp = cp + 1
                        sw.WriteLine(aaa)
                    ElseIf str = "STRS" Then
                    Else
                        sw.WriteLine(aaa)
                    End If
                End While
                ' The file ended before the block closed; the jump reaches kugiri with the stream
                ' at its end, and both files are closed.
                GoTo kugiri
            Else
                sw.WriteLine(aaa)
            End If
        End While

        ' When no LOOP line matched, every line has already been copied unchanged, and this jump
        ' just closes the files.
        GoTo kugiri
chk:
        ' Reached only after the matched block: each remaining line is read, checked for
        ' STNM/STSM, written, and the loop goes back through kugiri until the stream ends.
        aaa = sr.ReadLine()
        str = Mid(aaa, 1, 4)
        If str = "STNM" Or str = "STSM" Then
            ' Val reads the field's number, so "         3" qualifies and becomes "         1";
            ' lines before the block are never changed this way.
            If Val(Mid(aaa, 21, 10)) = 3 Then
                ' Only the field in columns 21 to 30 has its "3" turned into "1". Columns 1 to 20
                ' and the text after column 30 are kept as they are.
                aaa = Mid(aaa, 1, 20) & Replace(Mid(aaa, 21, 10), "3", "1") & Mid(aaa, 31)
            End If
        End If
        sw.WriteLine(aaa)
kugiri:
        If Not sr.EndOfStream Then
            GoTo chk
        End If
        sr.Close()
        sw.Close()
    End Sub

    Public Function FLIP_mode_check() As Boolean
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' Any runtime error from here on, such as FLIP_CAL.dat being missing, jumps to keikoku, so
        ' the function then reports True.
        On Error GoTo keikoku
        '1行読み、内容を確認
        Dim strRec As String = ""
        Dim s最大加速度 As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(DYN_PATH & "\FLIP解析\FLIP_CAL.dat", System.Text.Encoding.GetEncoding("shift_jis"))

        ' Stops at the first line whose first ten characters are "#---ACCMAX"; if none matches,
        ' strRec keeps the last line read, or stays empty for an empty file.
        Do While Not s最大加速度.EndOfStream
            strRec = s最大加速度.ReadLine

            ' コメントが最大加速度を含んでいればこのまま続いている
            If Mid(strRec, 1, 10) = "#---ACCMAX" Then

                Exit Do
            End If
        Loop


        ' FLIP実行確認
        If strRec.Equals("#---ACCMAX-----ACCFA-NWRI------TMST------TMED-IFSW") Then

            ' True only when that line matches the full header text exactly; a line with the same
            ' prefix but other columns, or no such line at all, gives False.
            FLIP_mode_check = True

        Else

            FLIP_mode_check = False

        End If

        s最大加速度.Close()

        Exit Function
keikoku:
        ' The error path returns True as well, the same as a matching header, so the caller cannot
        ' tell the two apart.
        FLIP_mode_check = True
        Exit Function

    End Function

End Module
