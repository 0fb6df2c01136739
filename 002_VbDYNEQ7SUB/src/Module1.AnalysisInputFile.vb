' Builds the input files for the ground-motion calculation from shared module state (dcnt, dsou,
' detc, dinf, deki, doms, dwav). First it re-divides the soil layers of dsou into the list dc:
' each layer is cut into sub-layers of thickness sb, and any layer that crosses the water level
' detc.wl is split there. It then writes input.dat, the point lists mdat_a.dat, mdat_f.dat and
' mdat_s.dat, and the wave file, all into DYN_PATH. Along the way it overwrites dsou(.ds).hl,
' dsou(.ds-1).sb, dcnt.mms, dcnt.ggs and dcnt.cal_ns. It returns True only when the final Return
' True is reached; an early exit or an error returns False.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text


Partial Module Module1

    '地震動入力ﾌｧｲﾙ作成
    Function cal_data_make() As Boolean
        Dim i, k As Long
        Dim l, m, nm, ns, kd As Integer
        Dim s As Double
        Dim db As Double
        ' swv holds each output layer's material code (mv), which chooses the model block written
        ' for that layer; sgs collects gs per layer.
        Dim swv(100), sgs(100), mx, mxs As Integer
        Dim kan As Double
        ' sigma_v(i) is the accumulated vertical stress at the top of output layer i, and sum_h(i)
        ' is the stress at its mid-depth.
        Dim sigma_v(100), sum_h(100), za As Double
        ' dc is the re-divided layer list. Its hl is the elevation of a layer's top, so each layer
        ' runs from dc(k).hl down to dc(k+1).hl.
        Dim dc() As dyn_sou
        Dim ml As Integer
        Dim buf, fl_nam As String
        Dim dp As Double
        Dim kai_z, dz As Double
        Dim depth(100) As Double
        Dim flg As Boolean
        Dim p, q, i1 As Double
        Dim sw, s1, s2 As System.IO.StreamWriter

        ' dc has slots 0 to 100. If splitting needs more, the out-of-range store raises an error
        ' that is caught at ER1.
        ReDim dc(100)

        ' When .ds is 1 or less, nothing is written and flg, still False, is returned.
        With dcnt
            If .ds > 1 Then
                '計算条件値
                kd = 0
                .mms = .ds
                .mms = 0

                ' ggs is written as the third field of the second line of input.dat.
                .ggs = 11
                For k = 0 To 100
                    swv(k) = 0
                    sgs(k) = 0
                    sum_h(k) = 0
                    sigma_v(k) = 0
                Next
                ' The loop below reads dsou(k + 1) for k up to .ds - 1. Copying the elevation into
                ' dsou(.ds) makes the last layer zero-thick, and zeroing its sb keeps it from
                ' being stepped.
                dsou(.ds).hl = dsou(.ds - 1).hl
                dsou(.ds - 1).sb = 0
                '層数が100以下になった後にバグ解消(2021/02/16)
                On Error GoTo ER1
                ' i counts dc entries as they are filled.
                i = 0
                ' Each source layer is either stepped by sb or copied whole, and every piece that
                ' straddles the water level gets an extra dc entry whose top is detc.wl.
                For k = 0 To .ds - 1

                    If dsou(k).sb > 0.0001 Then
                        'ｾｯﾄﾊﾞｯｸがある場合
                        For i1 = dsou(k).hl To dsou(k + 1).hl Step dsou(k).sb * -1
                            '前層厚が0.001以下になった場合スキップにバグ解消(2021/06/04)
                            If (i1 - dsou(k + 1).hl) < 0.001 Then GoTo skip1
                            ' Example: hl 10 to 7 with sb 1 gives i1 = 10, 9, 8, 7; the 7 step is
                            ' cut by the skip test. With wl 8.5, the piece from 9 to 8 falls to
                            ' the split branch and yields tops 9 and 8.5.
                            p = i1
                            q = i1 - dsou(k).sb
                            ' The last step is clamped to the layer bottom, so an sb that does not
                            ' divide the thickness evenly still ends exactly at dsou(k + 1).hl.
                            If q < dsou(k + 1).hl Then
                                q = dsou(k + 1).hl
                            End If
                            ' The 0.001 tolerances treat a water level within a millimetre-scale
                            ' gap of a boundary as lying on it, so no near-zero sliver layer is
                            ' created.
                            If p > detc.wl And detc.wl - q < 0.001 Then
                                '前者が地下水位より上で後者が地下水位と等しいかそれより下の場合
                                dc(i) = dsou(k)
                                dc(i).hl = p
                            ElseIf p - detc.wl < 0.001 And q < detc.wl Then
                                '前者が地下水位と等しいかそれより下で後者が地下水位より上の場合
                                dc(i) = dsou(k)
                                dc(i).hl = p
                            Else
                                '前者と後者の間に地下水位がある場合
                                dc(i) = dsou(k)
                                dc(i).hl = p
                                i = i + 1
                                dc(i) = dsou(k)
                                dc(i).hl = detc.wl
                            End If
                            i = i + 1
                        Next
' Jumping here leaves the stepping loop; the sliver under 0.001 thick is added to no dc entry.
skip1:
                    Else
                        'ｾｯﾄﾊﾞｯｸがない場合
                        If dsou(k).hl > detc.wl And detc.wl - dsou(k + 1).hl < 0.001 Then
                            '前者が地下水位より上で後者が地下水位と等しいかそれより下の場合
                            dc(i) = dsou(k)
                        ElseIf dsou(k).hl - detc.wl < 0.001 And dsou(k + 1).hl < detc.wl Then
                            '前者が地下水位と等しいかそれより下で後者が地下水位より上の場合
                            dc(i) = dsou(k)
                        Else
                            '前者と後者の間に地下水位がある場合
                            dc(i) = dsou(k)
                            i = i + 1
                            dc(i) = dsou(k)
                            dc(i).hl = detc.wl
                        End If
                        i = i + 1
                    End If

                Next
                ' ml is the number of dc layers written to input.dat.
                ml = i
                ' Switching drive and folder makes every relative file name below land in
                ' DYN_PATH.
                ChDrive(DYN_PATH)
                ChDir(DYN_PATH)


                '計算用入力ﾃﾞｰﾀの作成
                fl_nam = "input.dat"
                '層数が100以下になった後にバグ解消(2021/02/16)
                On Error GoTo ER2
                ' A new handler replaces ER1 here, so errors from this point are reported as
                ' file-output errors at ER2.
                sw = My.Computer.FileSystem.OpenTextFileWriter(fl_nam, False, Encoding.GetEncoding("shift_jis"))
                ' The first line's keyword follows dinf.keisan, and fe is formatted to one decimal
                ' place.
                If dinf.keisan = 0 Then
                    sw.WriteLine("SHAKE" & "   " & Format(dinf.fe, "###0.0"))
                Else
                    sw.WriteLine("DYNEQ" & "   " & Format(dinf.fe, "###0.0"))
                End If
                ' The two variants differ only in the sixth field, which is 1 when liquefaction
                ' points (eki) or a wave-output point (out_wv) are requested.
                If dinf.eki = 1 Or dinf.out_wv = 1 Then
                    sw.WriteLine(ml.ToString & "," & ml.ToString & "," & dcnt.ggs.ToString & "," & dwav.nha.ToString & ",0,1," & dinf.eki.ToString & ",0,0.05")
                Else
                    sw.WriteLine(ml.ToString & "," & ml.ToString & "," & dcnt.ggs.ToString & "," & dwav.nha.ToString & ",0,0," & dinf.eki.ToString & ",0,0.05")
                End If
                ' The third line encodes dinf.kaiseki only when gyaku = 1 and keisan = 0; every
                ' other combination writes 0, 0, 0.
                If dinf.gyaku = 1 And dinf.keisan = 0 And dinf.kaiseki = 0 Then
                    sw.WriteLine("1, 0, 0")
                ElseIf dinf.gyaku = 1 And dinf.keisan = 0 And dinf.kaiseki = 1 Then
                    sw.WriteLine("1, 0, 1")
                ElseIf dinf.gyaku = 1 And dinf.keisan = 0 And dinf.kaiseki = 2 Then
                    sw.WriteLine("1, 1, 0")
                Else
                    sw.WriteLine("0, 0, 0")
                End If

                ' Gives dc(ml) the same elevation as the last layer, so dc(k + 1) is defined for k
                ' = ml - 1 and the last layer comes out with zero thickness.
                dc(ml).hl = dc(ml - 1).hl
                i = 0
                sigma_v(i) = detc.jk
                ' Each layer row holds ra divided by standard gravity, vs, thickness, the 1-based
                ' layer number, and either 0 (keisan = 0) or gs.
                For k = 0 To ml - 1
                    If dc(k).hl > detc.wl And dc(k + 1).hl >= detc.wl Then
                        'dcの下端が地下水面より上
                        If dinf.keisan = 0 Then
                            sw.WriteLine((dc(k).ra / 9.80665).ToString & "," & dc(k).vs.ToString & "," & (dc(k).hl - dc(k + 1).hl).ToString & "," & (i + 1).ToString & ",0")
                        Else
                            sw.WriteLine((dc(k).ra / 9.80665).ToString & "," & dc(k).vs.ToString & "," & (dc(k).hl - dc(k + 1).hl).ToString & "," & (i + 1).ToString & "," & dc(k).gs.ToString)
                        End If
                        swv(i) = dc(k).mv
                        sgs(i) = dc(k).gs
                        ' Above the water level, stress accumulates with ra. Example: jk 10, ra
                        ' 18, thickness 2 gives sigma_v(1) = 46 and sum_h(0) = 28.
                        sigma_v(i + 1) = sigma_v(i) + dc(k).ra * (dc(k).hl - dc(k + 1).hl)
                        sum_h(i) = sigma_v(i) + dc(k).ra * (dc(k).hl - dc(k + 1).hl) / 2.0#
                    ElseIf dc(k).hl <= detc.wl And dc(k + 1).hl < detc.wl Then
                        'dcの下端が地下水面以下
                        If dinf.keisan = 0 Then
                            sw.WriteLine((dc(k).ra / 9.80665).ToString & "," & dc(k).vs.ToString & "," & (dc(k).hl - dc(k + 1).hl).ToString & "," & (i + 1).ToString & ",0")
                        Else
                            sw.WriteLine((dc(k).ra / 9.80665).ToString & "," & dc(k).vs.ToString & "," & (dc(k).hl - dc(k + 1).hl).ToString & "," & (i + 1).ToString & "," & dc(k).gs.ToString)
                        End If
                        swv(i) = dc(k).mv
                        sgs(i) = dc(k).gs
                        ' Below the water level, rs is used in place of ra for the same
                        ' accumulation.
                        sigma_v(i + 1) = sigma_v(i) + dc(k).rs * (dc(k).hl - dc(k + 1).hl)
                        sum_h(i) = sigma_v(i) + dc(k).rs * (dc(k).hl - dc(k + 1).hl) / 2.0#
                    Else
                        ' A layer that fits neither side of the water level only shows this
                        ' message; i still advances and the loop continues.
                        MsgBox("地下水位による層分割エラー", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
                    End If
                    i = i + 1
                Next
                ' The bottom layer's code is forced to -1, so it always gets the one-line gensui
                ' block regardless of its mv.
                swv(i - 1) = -1
                ' For each layer, the ar,bt line comes first, then a model-type line and that
                ' model's parameters selected by swv(k).
                For k = 0 To ml - 1
                    sw.WriteLine(dc(k).ar.ToString & "," & dc(k).bt.ToString)
                    Select Case swv(k)
                        Case -1
                            '流体
                            sw.WriteLine("-1")
                            sw.WriteLine(detc.gensui)
                        Case -5
                            'ゴム支承1
                            sw.WriteLine("5")
                            ' The rubber-bearing models -5 and -7 take the layer's mid-depth
                            ' stress sum_h(k) together with kk.
                            sw.WriteLine((sum_h(k) * 1.0#).ToString & "," & dc(k).kk.ToString & ",98.0")
                        Case -6
                            '杭
                            sw.WriteLine("6")
                        Case -7
                            'ゴム支承2(ダンパーあり)
                            sw.WriteLine("7")
                            sw.WriteLine((sum_h(k) * 1.0#).ToString & "," & dc(k).kk.ToString & ",98.0,0.3")
                        ' Codes 0, 1 and 2 all write type 4 and differ only in the leading
                        ' constant of the parameter line.
                        Case 0
                            sw.WriteLine("4")
                            sw.WriteLine("5.0," & (sum_h(k) * 1.0#).ToString & "," & dc(k).kk.ToString & ",98.0")
                        Case 1
                            sw.WriteLine("4")
                            sw.WriteLine("25.0," & (sum_h(k) * 1.0#).ToString & "," & dc(k).kk.ToString & ",98.0")
                        Case 2
                            sw.WriteLine("4")
                            sw.WriteLine("35.0," & (sum_h(k) * 1.0#).ToString & "," & dc(k).kk.ToString & ",98.0")
                        ' Codes 3 to 12 map to the curve tables doms(0) to doms(9). Each writes
                        ' type 0, the point count ms, then ms values each of hz, st and gt in that
                        ' order.
                        Case 3
                            sw.WriteLine("0")
                            sw.WriteLine(doms(0).ms)
                            For m = 0 To doms(0).ms - 1
                                sw.WriteLine(doms(0).hz(m))
                            Next
                            For m = 0 To doms(0).ms - 1
                                sw.WriteLine(doms(0).st(m))
                            Next
                            For m = 0 To doms(0).ms - 1
                                sw.WriteLine(doms(0).gt(m))
                            Next
                        Case 4
                            sw.WriteLine("0")
                            sw.WriteLine(doms(1).ms)
                            For m = 0 To doms(1).ms - 1
                                sw.WriteLine(doms(1).hz(m))
                            Next
                            For m = 0 To doms(1).ms - 1
                                sw.WriteLine(doms(1).st(m))
                            Next
                            For m = 0 To doms(1).ms - 1
                                sw.WriteLine(doms(1).gt(m))
                            Next
                        Case 5
                            sw.WriteLine("0")
                            sw.WriteLine(doms(2).ms)
                            For m = 0 To doms(2).ms - 1
                                sw.WriteLine(doms(2).hz(m))
                            Next
                            For m = 0 To doms(2).ms - 1
                                sw.WriteLine(doms(2).st(m))
                            Next
                            For m = 0 To doms(2).ms - 1
                                sw.WriteLine(doms(2).gt(m))
                            Next
                        Case 6
                            sw.WriteLine("0")
                            sw.WriteLine(doms(3).ms)
                            For m = 0 To doms(3).ms - 1
                                sw.WriteLine(doms(3).hz(m))
                            Next
                            For m = 0 To doms(3).ms - 1
                                sw.WriteLine(doms(3).st(m))
                            Next
                            For m = 0 To doms(3).ms - 1
                                sw.WriteLine(doms(3).gt(m))
                            Next
                        Case 7
                            sw.WriteLine("0")
                            sw.WriteLine(doms(4).ms)
                            For m = 0 To doms(4).ms - 1
                                sw.WriteLine(doms(4).hz(m))
                            Next
                            For m = 0 To doms(4).ms - 1
                                sw.WriteLine(doms(4).st(m))
                            Next
                            For m = 0 To doms(4).ms - 1
                                sw.WriteLine(doms(4).gt(m))
                            Next
                        Case 8
                            sw.WriteLine("0")
                            sw.WriteLine(doms(5).ms)
                            For m = 0 To doms(5).ms - 1
                                sw.WriteLine(doms(5).hz(m))
                            Next
                            For m = 0 To doms(5).ms - 1
                                sw.WriteLine(doms(5).st(m))
                            Next
                            For m = 0 To doms(5).ms - 1
                                sw.WriteLine(doms(5).gt(m))
                            Next
                        Case 9
                            sw.WriteLine("0")
                            sw.WriteLine(doms(6).ms)
                            For m = 0 To doms(6).ms - 1
                                sw.WriteLine(doms(6).hz(m))
                            Next
                            For m = 0 To doms(6).ms - 1
                                sw.WriteLine(doms(6).st(m))
                            Next
                            For m = 0 To doms(6).ms - 1
                                sw.WriteLine(doms(6).gt(m))
                            Next
                        Case 10
                            sw.WriteLine("0")
                            sw.WriteLine(doms(7).ms)
                            For m = 0 To doms(7).ms - 1
                                sw.WriteLine(doms(7).hz(m))
                            Next
                            For m = 0 To doms(7).ms - 1
                                sw.WriteLine(doms(7).st(m))
                            Next
                            For m = 0 To doms(7).ms - 1
                                sw.WriteLine(doms(7).gt(m))
                            Next
                        Case 11
                            sw.WriteLine("0")
                            sw.WriteLine(doms(8).ms)
                            For m = 0 To doms(8).ms - 1
                                sw.WriteLine(doms(8).hz(m))
                            Next
                            For m = 0 To doms(8).ms - 1
                                sw.WriteLine(doms(8).st(m))
                            Next
                            For m = 0 To doms(8).ms - 1
                                sw.WriteLine(doms(8).gt(m))
                            Next
                        Case 12
                            sw.WriteLine("0")
                            sw.WriteLine(doms(9).ms)
                            For m = 0 To doms(9).ms - 1
                                sw.WriteLine(doms(9).hz(m))
                            Next
                            For m = 0 To doms(9).ms - 1
                                sw.WriteLine(doms(9).st(m))
                            Next
                            For m = 0 To doms(9).ms - 1
                                sw.WriteLine(doms(9).gt(m))
                            Next
                        ' Any code not listed is written the same way as a -1 layer.
                        Case Else
                            sw.WriteLine("-1")
                            sw.WriteLine(detc.gensui)
                    End Select
                Next
                ' Eleven fixed pairs, each a "1" line followed by a seven-value line, are written
                ' verbatim.
                sw.WriteLine("1")
                sw.WriteLine("0.07396,-0.57,0,0.5,5.0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0.04775,-0.53,0,0.5,5.0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0.06745,-0.73,0,0.5,5.0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0.07924,-0.46,0,0.5,5.0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0.11721,-0.51,0,0.5,5.0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0.01377,-0.68,0,0.5,5.0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0,0,0,0,0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0,0,0,0,0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0,0,0,0,0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0,0,0,0,0,0,0")
                sw.WriteLine("1")
                sw.WriteLine("0,0,0,0,0,0,0")

                ' Both point files are opened even when no points are requested, so they are
                ' always created, possibly empty.
                s1 = My.Computer.FileSystem.OpenTextFileWriter("mdat_a.dat", False, Encoding.GetEncoding("shift_jis"))
                s2 = My.Computer.FileSystem.OpenTextFileWriter("mdat_f.dat", False, Encoding.GetEncoding("shift_jis"))
                Dim count_skip As Integer = 0
                If dinf.eki = 1 Or dinf.out_wv = 1 Then
                    ' A point whose elevation dsou(0).hl - snd is at or within 0.0001 of the
                    ' bottom elevation is counted to be skipped.
                    For k = 0 To .ns - 1
                        db = dsou(0).hl - deki(k).snd
                        If 0.0001 > db - dsou(.ds - 1).hl Then
                            count_skip = count_skip + 1
                        End If
                    Next
                    If dinf.eki = 1 Then
                        s1.WriteLine("A")
                        s1.WriteLine((dcnt.ns - count_skip))
                    End If
                    ' The later loops read only deki(0) to deki(cal_ns - 1), so the skipped points
                    ' are taken to be the last entries of deki.
                    dcnt.cal_ns = dcnt.ns - count_skip
                    ' For each dc layer, the points whose elevation lies in (bottom, top] are
                    ' gathered as depths measured from the layer top.
                    For k = 0 To ml - 1
                        '層上端
                        p = dc(k).hl
                        '層下端
                        q = dc(k + 1).hl
                        '改良工指定時のfe面指定=>基準面
                        s = dsou(0).hl
                        nm = 0
                        If dinf.eki = 1 Then
                            For i = 0 To dcnt.cal_ns - 1
                                ' Either invalid depth stops the whole run, and all three writers
                                ' are closed before returning False.
                                If (s - deki(i).snd > dc(0).hl) Then
                                    MsgBox("地表面より上にＮ値が存在します。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "注意")
                                    flg = False
                                    s1.Close()
                                    s2.Close()
                                    '自分でファイルを開いて、
                                    '自分で閉じる必要がある
                                    sw.Close()
                                    Return flg
                                ElseIf (deki(i).snd < 0.0001) Then
                                    MsgBox("液状化条件の深度は0.000m以上で設定して下さい。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "注意")
                                    flg = False
                                    s1.Close()
                                    s2.Close()
                                    '自分でファイルを開いて、
                                    '自分で閉じる必要がある
                                    sw.Close()
                                    Return flg
                                ElseIf s - deki(i).snd <= p And s - deki(i).snd > q Then
                                    ' Example: s 10, snd 3 gives elevation 7; in a layer with top
                                    ' 8 and bottom 6, the recorded depth is 1.
                                    depth(nm) = p - (s - deki(i).snd)
                                    nm = nm + 1
                                End If
                            Next
                        End If
                        ' kd becomes 1 only when the wave-output level lies in this layer; its
                        ' depth is then stored after the nm liquefaction points.
                        kd = 0
                        If dinf.out_wv = 1 Then
                            If dinf.wv_lev <= p And dinf.wv_lev > q Then
                                depth(nm) = p - dinf.wv_lev
                                kd = 1
                                ' out_wv_type chooses the letter A or E as the header of
                                ' mdat_f.dat.
                                If dinf.out_wv_type = 0 Then
                                    s2.WriteLine("A")
                                Else
                                    s2.WriteLine("E")
                                End If
                                s2.WriteLine("1")
                                ' Records the layer number and the 1-based position of the wave
                                ' point in this layer's depth list.
                                s2.WriteLine(CStr(k + 1) & "," & CStr(nm + kd))
                            End If
                        End If
                        ' The count is always written; when it is 0 the depth loop writes nothing,
                        ' so no depth line follows.
                        sw.WriteLine(nm + kd)
                        For i = 0 To nm + kd - 1
                            If i = nm + kd - 1 Then
                                sw.Write(depth(i).ToString & vbCrLf)
                            Else
                                sw.Write(depth(i).ToString & ",")
                            End If
                        Next
                        If dinf.eki = 1 Then
                            ' mdat_a.dat gets one line per layer that has points, pairing the
                            ' layer number with each point's position.
                            For i = 0 To nm - 1
                                If i = nm - 1 Then
                                    s1.Write(CStr(k + 1) & "," & CStr(i + 1) & vbCrLf)
                                Else
                                    s1.Write(CStr(k + 1) & "," & CStr(i + 1) & ",")
                                End If
                            Next

                        End If
                    Next
                End If
                s1.Close()
                s2.Close()

                ' A second block of per-layer counts and depths is written to input.dat here. It
                ' holds the liquefaction points only, with no wave point, and mdat_s.dat is built
                ' as their index list.
                If dinf.eki = 1 Then
                    s1 = My.Computer.FileSystem.OpenTextFileWriter("mdat_s.dat", False, Encoding.GetEncoding("shift_jis"))
                    s1.WriteLine("S")
                    '上のせいで可視化されてないエラー 7/8
                    s1.WriteLine(dcnt.ns - count_skip)
                    For k = 0 To ml - 1
                        '層上端
                        p = dc(k).hl
                        '層下端
                        q = dc(k + 1).hl
                        '改良工指定時のfe面指定=>基準面
                        s = dsou(0).hl
                        nm = 0
                        ' Uses the same elevation window as the first pass, so both blocks list
                        ' the same points in the same order.
                        For i = 0 To dcnt.cal_ns - 1
                            If s - deki(i).snd <= p And s - deki(i).snd > q Then
                                depth(nm) = p - (s - deki(i).snd)
                                nm = nm + 1
                            End If
                        Next
                        sw.WriteLine(nm)
                        For i = 0 To nm - 1
                            If i = nm - 1 Then
                                sw.Write(depth(i).ToString & vbCrLf)
                                s1.Write(CStr(k + 1) & "," & CStr(i + 1) & vbCrLf)
                            Else
                                sw.Write(depth(i).ToString & ",")
                                s1.Write(CStr(k + 1) & "," & CStr(i + 1) & ",")
                            End If
                        Next
                    Next
                    s1.Close()
                End If

                ' The four dinf.sp_* values form the final line of input.dat.
                sw.WriteLine(dinf.sp_bun.ToString & "," & dinf.sp_min.ToString & "," & dinf.sp_max.ToString & "," & dinf.sp_gst.ToString)

                sw.Close()

                ' The wave file is written only when smac_b2 is 0; otherwise any existing wave
                ' file is left as it is.
                If dinf.smac_b2 = 0 Then
                    fl_nam = "wave"
                    sw = My.Computer.FileSystem.OpenTextFileWriter(fl_nam, False, Encoding.GetEncoding("shift_jis"))

                    ' The header holds the sample count ws, tim, and the absolute peak scaled by
                    ' 0.01; max_sw chooses dwav.max over dwav.max_wav.
                    If dwav.max_sw = 1 Then
                        sw.WriteLine(dcnt.ws.ToString & "," & dwav.tim.ToString & "," & Math.Abs(dwav.max * 0.01).ToString)
                    Else
                        sw.WriteLine(dcnt.ws.ToString & "," & dwav.tim.ToString & "," & Math.Abs(dwav.max_wav * 0.01).ToString)
                    End If
                    ' Each of the ws samples goes on its own line with ten decimal places.
                    For i = 0 To dcnt.ws - 1
                        sw.WriteLine(Format(dwav.dat(i), "###0.0000000000"))
                    Next
                    sw.Close()
                End If
                Return True
            End If
        End With
        ' Reached only when .ds is 1 or less; flg was never set, so False is returned.
        Return flg
ER2:
        MsgBox("計算用ﾌｧｲﾙの出力エラー。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        flg = False
        ' Closing whichever writers exist flushes partial output, and the caller gets False.
        If sw IsNot Nothing Then sw.Close()
        If s1 IsNot Nothing Then s1.Close()
        If s2 IsNot Nothing Then s2.Close()
        '自分でファイルを開いて、
        '自分で閉じる必要がある
        Return flg
ER1:
        ' Only an overflow of the dc index gets a message; any other error in the splitting stage
        ' returns False silently.
        If i > 100 Then
            MsgBox("地盤条件エラー：土層分割数が制限値(100層)を超えました。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        End If
        Return False
    End Function
End Module
