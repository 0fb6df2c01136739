' Builds the input-condition checklist from the shared dinf, dfil, dcnt, dsou, doms, deki, detc
' and dwav data, writes it in Shift-JIS to chk_list.tmp in the DYN_PATH folder, then splits it
' into page files. The text is written in one pass, section by section, and switch fields such as
' dinf.snd, dinf.eki and dfil.tp decide which optional blocks appear. Once that file is closed,
' the history file JES00000.PDT is written. The temporary file is then read back in pages of up to
' 63 lines, each page going to its own C_LISTnn.PFM file whose name is also recorded in the
' history file. An error after the handler is set shows a message box and closes whichever streams
' were opened.
Partial Module Module1
    Public Sub check_list()
        ' Both drive and directory are changed because every file below is opened by a bare
        ' relative name, so all of them are created in and read from DYN_PATH.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Dim fn As String = "chk_list.tmp"
        ' The handler is set only after the drive and directory change, so a failure in those two
        ' calls is not routed to E_END.
        On Error GoTo E_END

        Dim no, i, l As Integer
        Dim buf As String
        ' False overwrites any earlier checklist rather than appending to it. Every file here is
        ' written and read as Shift-JIS, so the temp file is read back later with the same
        ' encoding.
        Dim writer As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(fn, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim writer2 As System.IO.StreamWriter
        Dim reader As System.IO.StreamReader
        writer.WriteLine("【基本条件】")
        writer.WriteLine("◎業務名称                   " & dinf.gyoumu)
        ' Choose is 1-based, hence the +1 on each 0/1 switch: keisan 0 picks the first label. The
        ' reverse-analysis wording appears only when gyaku is 1 together with keisan 0, the same
        ' test that later renames the default output-waveform level.
        If dinf.gyaku = 1 And dinf.keisan = 0 Then
            writer.WriteLine("◎解析方法                   " + Choose(dinf.keisan + 1, "SHAKE互換（引き戻し解析）", "DYNEQ互換"))
        Else
            writer.WriteLine("◎解析方法                   " + Choose(dinf.keisan + 1, "SHAKE互換", "DYNEQ互換"))
        End If
        writer.WriteLine("◎液状化の判定               " + Choose(dinf.eki + 1, "判定しない", "判定する"))
        If dinf.eki = 1 Then
            writer.WriteLine("  ◇地震動波形の影響を考慮   " + Choose(dinf.h_eki + 1, "考慮しない", "考慮する"))
        End If
        writer.WriteLine("◎設計震度の算出             " + Choose(dinf.snd + 1, "算出しない", "算出する"))
        ' Structure details for the seismic coefficient are printed here only when snd is 1 and
        ' kijyun is 0. The kijyun 1 cases are handled by the two tp2 blocks further down, and
        ' those print no structure name.
        If dinf.snd = 1 And dinf.kijyun = 0 Then

            ' The two label lists differ only in their second entry, so ddm_sw changes the wording
            ' for tp 1 alone. Entries for tp 10 and 11 are full-width blanks.
            If dfil.ddm_sw = 0 Then
                writer.WriteLine("  ◇構造物                   " + Choose(dfil.tp + 1, "重力式防波堤", "重力式係船岸", "矢板式係船岸（控え直杭）", "矢板式係船岸（控え組杭）", "深層混合処理-CDM", "任意係船岸", "横桟橋", "自立矢板式係船岸（C型地盤）", "自立矢板式係船岸（S型地盤）", "二重矢板式係船岸", "　", "　", "胸壁防潮堤", "根入れを有するセル式係船岸"))
            Else
                writer.WriteLine("  ◇構造物                   " + Choose(dfil.tp + 1, "重力式防波堤", "重力式係船岸（桟橋土留部）", "矢板式係船岸（控え直杭）", "矢板式係船岸（控え組杭）", "深層混合処理-CDM", "任意係船岸", "横桟橋", "自立矢板式係船岸（C型地盤）", "自立矢板式係船岸（S型地盤）", "二重矢板式係船岸", "　", "　", "胸壁防潮堤", "根入れを有するセル式係船岸"))
            End If

            ' Each structure type reads its own slot of the hl, tgb, tgu, mg and ktg arrays: slot
            ' 0 for tp 2, 3 and 9; slot 1 for tp 1 and 4; slot 2 for 5; slot 3 for 7; slot 4 for
            ' 8; and slot 5 for 13. Types 6, 10, 11 and 12 match no case and add nothing beyond
            ' the structure name.
            Select Case dfil.tp
                Case 2, 3, 9

                    writer.WriteLine("  ◇壁高                     " & Format(dfil.hl(0), "0.000") & "(m)")
                    ' With tg_sw 0 the stored periods of this slot are printed. Otherwise
                    ' cal_syuuki(0) and cal_syuuki(1) are printed instead, and every structure
                    ' type uses that same pair.
                    If dfil.tg_sw = 0 Then
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(dfil.tgb(0), "0.000") & "(s)")
                        writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(dfil.tgu(0), "0.000") & "(s)")
                    Else
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(cal_syuuki(0), "0.000") & "(s)")
                        writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(cal_syuuki(1), "0.000") & "(s)")
                    End If
                    writer.WriteLine("  ◇許容される変形量         " & Format(dfil.mg(0), "0.000") & "(cm)")
                    writer.WriteLine("  ◇地盤改良による低減係数   " & Format(dfil.ktg(0), "0.000"))
                Case 1, 4

                    writer.WriteLine("  ◇壁高                     " & Format(dfil.hl(1), "0.000") & "(m)")
                    If dfil.tg_sw = 0 Then
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(dfil.tgb(1), "0.000") & "(s)")
                        writer.WriteLine("  ◇ケーソン下地盤の固有周期 " & Format(dfil.tgu(1), "0.000") & "(s)")
                    Else
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(cal_syuuki(0), "0.000") & "(s)")
                        writer.WriteLine("  ◇ケーソン下地盤の固有周期 " & Format(cal_syuuki(1), "0.000") & "(s)")
                    End If
                    writer.WriteLine("  ◇許容される変形量         " & Format(dfil.mg(1), "0.000") & "(cm)")
                    ' In this case only tp 1 prints the ground-improvement factor; tp 4 stops
                    ' after the allowed deformation.
                    If dfil.tp = 1 Then writer.WriteLine("  ◇地盤改良による低減係数   " & Format(dfil.ktg(1), "0.000"))

                Case 5

                    writer.WriteLine("  ◇壁高                     " & Format(dfil.hl(2), "0.000") & "(m)")
                    writer.WriteLine("  ◇背後地盤の固有周期       " & Format(dfil.tgb(2), "0.000") & "(s)")
                    writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(dfil.tgu(2), "0.000") & "(s)")
                    writer.WriteLine("  ◇許容される変形量         " & Format(dfil.mg(2), "0.000") & "(cm)")
                    ' Type 5 has no tg_sw branch and always prints the stored periods. Three
                    ' coefficient rows of six, five and five values follow, in the order para1,
                    ' para3, para2.
                    writer.WriteLine("  ◇係数                     " & Format(dfil.para1(0), "0.000") & "," & Format(dfil.para1(1), "0.000") & "," & Format(dfil.para1(2), "0.000") & "," & Format(dfil.para1(3), "0.000") & "," & Format(dfil.para1(4), "0.000") & "," & Format(dfil.para1(5), "0.000"))
                    writer.WriteLine("  ◇係数                     " & Format(dfil.para3(0), "0.000") & "," & Format(dfil.para3(1), "0.000") & "," & Format(dfil.para3(2), "0.000") & "," & Format(dfil.para3(3), "0.000") & "," & Format(dfil.para3(4), "0.000"))
                    writer.WriteLine("  ◇係数                     " & Format(dfil.para2(0), "0.000") & "," & Format(dfil.para2(1), "0.000") & "," & Format(dfil.para2(2), "0.000") & "," & Format(dfil.para2(3), "0.000") & "," & Format(dfil.para2(4), "0.000"))
                ' The breakwater uses the scalar mg2 rather than a slot of mg, and prints no wall
                ' height or periods.
                Case 0  '防波堤
                    writer.WriteLine("  ◇残留変形量の目標値       " & Format(dfil.mg2, "0.000") & "(cm)")
                    writer.WriteLine("  ◇摩擦増大マットの使用     " + Choose(dfil.mm + 1, "使用しない", "使用する"))
                Case 7

                    writer.WriteLine("  ◇壁高                     " & Format(dfil.hl(3), "0.000") & "(m)")
                    If dfil.tg_sw = 0 Then
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(dfil.tgb(3), "0.000") & "(s)")
                        writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(dfil.tgu(3), "0.000") & "(s)")
                    Else
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(cal_syuuki(0), "0.000") & "(s)")
                        writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(cal_syuuki(1), "0.000") & "(s)")
                    End If
                    writer.WriteLine("  ◇許容される変形量         " & Format(dfil.mg(3), "0.000") & "(cm)")
                    writer.WriteLine("  ◇地盤改良による低減係数   " & Format(dfil.ktg(3), "0.000"))
                    writer.WriteLine("  ◇地盤の横抵抗定数         " & Format(dfil.jb_kc, "0") & "(kN/m2.5)")
                Case 8

                    writer.WriteLine("  ◇壁高                     " & Format(dfil.hl(4), "0.000") & "(m)")
                    If dfil.tg_sw = 0 Then
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(dfil.tgb(4), "0.000") & "(s)")
                        writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(dfil.tgu(4), "0.000") & "(s)")
                    Else
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(cal_syuuki(0), "0.000") & "(s)")
                        writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(cal_syuuki(1), "0.000") & "(s)")
                    End If
                    writer.WriteLine("  ◇許容される変形量         " & Format(dfil.mg(4), "0.000") & "(cm)")
                    writer.WriteLine("  ◇地盤改良による低減係数   " & Format(dfil.ktg(4), "0.000"))
                    writer.WriteLine("  ◇地盤の横抵抗定数         " & Format(dfil.jb_ks, "0") & "(kN/m3.5)")

                Case 13

                    writer.WriteLine("  ◇壁高                     " & Format(dfil.hl(5), "0.000") & "(m)")
                    If dfil.tg_sw = 0 Then
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(dfil.tgb(5), "0.000") & "(s)")
                        writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(dfil.tgu(5), "0.000") & "(s)")
                    Else
                        writer.WriteLine("  ◇背後地盤の固有周期       " & Format(cal_syuuki(0), "0.000") & "(s)")
                        writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(cal_syuuki(1), "0.000") & "(s)")
                    End If
                    writer.WriteLine("  ◇許容される変形量         " & Format(dfil.mg(5), "0.000") & "(cm)")
                    writer.WriteLine("  ◇地盤改良による低減係数   " & Format(dfil.ktg(5), "0.000"))
                    writer.WriteLine("  ◇横方向地盤反力係数       " & Format(dfil.jb_kt, "0") & "(kN/m3)")

            End Select

            ' And binds tighter than Or, so this reads (tp 1 to 4 and tg_sw 1) or (tp 9 and tg_sw
            ' 1). The layer table therefore appears only when the periods came from cal_syuuki,
            ' and never for tp 5, 7, 8 or 13.
            If dfil.tp > 0 And dfil.tp < 5 And dfil.tg_sw = 1 Or dfil.tp = 9 And dfil.tg_sw = 1 Then
                ' The table has as many rows as the longer of the two layer lists. Example: tu_ds
                ' 3 and tb_ds 5 give five rows, and the last two have blank left cells.
                l = dcnt.tb_ds
                If l < dcnt.tu_ds Then l = dcnt.tu_ds
                writer.WriteLine("   直下地盤          背後地盤")
                writer.WriteLine("NO   層厚   VS    NO   層厚   VS")
                For no = 0 To l - 1
                    ' Blank strings of the same widths stand in for an exhausted left list so that
                    ' the right cells follow in their usual place. When the right list is the
                    ' shorter one, its cells are simply left off the end of the row.
                    If no < dcnt.tu_ds Then
                        buf = moji(2, Format(no + 1, "0"))
                        buf = buf & moji(7, Format(d_tu(no).hl, "0.000"))
                        buf = buf & moji(8, Format(d_tu(no).vs, "0.000"))
                    Else
                        buf = moji(2, "  ")
                        buf = buf & moji(7, "       ")
                        buf = buf & moji(8, "        ")
                    End If
                    If no < dcnt.tb_ds Then
                        buf = buf & moji(3, Format(no + 1, "0"))
                        buf = buf & moji(7, Format(d_tb(no).hl, "0.000"))
                        buf = buf & moji(8, Format(d_tb(no).vs, "0.000"))
                    End If
                    writer.WriteLine(buf)
                Next

            End If

        End If

        ' For kijyun 1, tp2 selects one of two fixed layouts, and both use slot 1 of the arrays.
        ' Unlike the kijyun 0 path, the layer table follows here whatever tg_sw is.
        If dinf.snd = 1 And dinf.kijyun = 1 And dfil.tp2 = 1 Then

            writer.WriteLine("  ◇壁高                     " & Format(dfil.hl(1), "0.000") & "(m)")
            If dfil.tg_sw = 0 Then
                writer.WriteLine("  ◇背後地盤の固有周期       " & Format(dfil.tgb(1), "0.000") & "(s)")
                writer.WriteLine("  ◇ケーソン下地盤の固有周期 " & Format(dfil.tgu(1), "0.000") & "(s)")
            Else
                writer.WriteLine("  ◇背後地盤の固有周期       " & Format(cal_syuuki(0), "0.000") & "(s)")
                writer.WriteLine("  ◇ケーソン下地盤の固有周期 " & Format(cal_syuuki(1), "0.000") & "(s)")
            End If
            writer.WriteLine("  ◇許容される変形量         " & Format(dfil.mg(1), "0.000") & "(cm)")

            l = dcnt.tb_ds
            If l < dcnt.tu_ds Then l = dcnt.tu_ds

            writer.WriteLine("   直下地盤          背後地盤")
            writer.WriteLine("NO   層厚   VS    NO   層厚   VS")
            For no = 0 To l - 1
                If no < dcnt.tu_ds Then
                    buf = moji(2, Format(no + 1, "0"))
                    buf = buf & moji(7, Format(d_tu(no).hl, "0.000"))
                    buf = buf & moji(8, Format(d_tu(no).vs, "0.000"))
                Else
                    buf = moji(2, "  ")
                    buf = buf & moji(7, "       ")
                    buf = buf & moji(8, "        ")
                End If
                If no < dcnt.tb_ds Then
                    buf = buf & moji(3, Format(no + 1, "0"))
                    buf = buf & moji(7, Format(d_tb(no).hl, "0.000"))
                    buf = buf & moji(8, Format(d_tb(no).vs, "0.000"))
                End If
                writer.WriteLine(buf)
            Next
        End If

        ' tp2 2 differs from tp2 1 only in the second period label and in printing no allowed
        ' deformation. A tp2 value other than 1 or 2 prints nothing for this part.
        If dinf.snd = 1 And dinf.kijyun = 1 And dfil.tp2 = 2 Then

            writer.WriteLine("  ◇壁高                     " & Format(dfil.hl(1), "0.000") & "(m)")
            If dfil.tg_sw = 0 Then
                writer.WriteLine("  ◇背後地盤の固有周期       " & Format(dfil.tgb(1), "0.000") & "(s)")
                writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(dfil.tgu(1), "0.000") & "(s)")
            Else
                writer.WriteLine("  ◇背後地盤の固有周期       " & Format(cal_syuuki(0), "0.000") & "(s)")
                writer.WriteLine("  ◇海底面下地盤の固有周期   " & Format(cal_syuuki(1), "0.000") & "(s)")
            End If

            l = dcnt.tb_ds
            If l < dcnt.tu_ds Then l = dcnt.tu_ds

            writer.WriteLine("   直下地盤          背後地盤")
            writer.WriteLine("NO   層厚   VS    NO   層厚   VS")
            For no = 0 To l - 1
                If no < dcnt.tu_ds Then
                    buf = moji(2, Format(no + 1, "0"))
                    buf = buf & moji(7, Format(d_tu(no).hl, "0.000"))
                    buf = buf & moji(8, Format(d_tu(no).vs, "0.000"))
                Else
                    buf = moji(2, "  ")
                    buf = buf & moji(7, "       ")
                    buf = buf & moji(8, "        ")
                End If
                If no < dcnt.tb_ds Then
                    buf = buf & moji(3, Format(no + 1, "0"))
                    buf = buf & moji(7, Format(d_tb(no).hl, "0.000"))
                    buf = buf & moji(8, Format(d_tb(no).vs, "0.000"))
                End If
                writer.WriteLine(buf)
            Next
        End If

        ' out_wv 0 names the default level, which is 基盤面 in the reverse-analysis case tested again
        ' here and 地表面 otherwise. out_wv 1 puts wv_lev into the label and adds the waveform-type
        ' line.
        writer.WriteLine("◎入力する加速度波形の補正   " + Choose(dinf.smac_b2 + 1, "補正しない", "SMAC-B2相当波に補正する"))
        If dinf.gyaku = 1 And dinf.keisan = 0 Then
            writer.WriteLine("◎出力する加速度波形         " + Choose(dinf.out_wv + 1, "基盤面", "任意位置(" & Format(dinf.wv_lev, "0.000") & "m)"))
        Else
            writer.WriteLine("◎出力する加速度波形         " + Choose(dinf.out_wv + 1, "地表面", "任意位置(" & Format(dinf.wv_lev, "0.000") & "m)"))
        End If
        If dinf.out_wv = 1 Then
            writer.WriteLine("  ◇波形のタイプ             " + Choose(dinf.out_wv_type + 1, "E+F（観測波）", "2E波"))
        End If


        writer.WriteLine("")
        writer.WriteLine("【土層条件】")

        ' keisan 1 adds a scattering column both to this header and, through gs, to each row, so
        ' the header and the rows must change together.
        If dinf.keisan = 0 Then
            writer.WriteLine("NO    上限   空中   水中      VS    材料   α      β    土圧   分割")
        Else
            writer.WriteLine("NO    上限   空中   水中      VS    材料 散乱   α      β    土圧   分割")
        End If
        ' One row is written for each of the dcnt.ds layers, with the widths passed to moji lining
        ' the values up under the header.
        For no = 0 To dcnt.ds - 1
            buf = moji(2, Format(no + 1, "0"))
            buf = buf & moji(9, Format(dsou(no).hl, "0.000"))
            buf = buf & moji(7, Format(dsou(no).ra, "0.000"))
            buf = buf & moji(7, Format(dsou(no).rs, "0.000"))
            buf = buf & moji(9, Format(dsou(no).vs, "0.000"))
            buf = buf & moji(5, Format(dsou(no).mv, "0"))
            If dinf.keisan = 1 Then buf = buf & moji(5, Format(dsou(no).gs, "0"))
            buf = buf & moji(7, Format(dsou(no).ar, "0.000"))
            buf = buf & moji(9, Format(dsou(no).bt, "0.00000"))
            buf = buf & moji(7, Format(dsou(no).kk, "0.000"))
            buf = buf & moji(7, Format(dsou(no).sb, "0.000"))
            writer.WriteLine(buf)
        Next

        If dinf.keisan = 1 Then writer.WriteLine("◎弾性限周波数               " & Format(dinf.fe, "0.000") & "(Hz)")
        writer.WriteLine("◎地下水位標高               " & Format(detc.wl, "0.000") & "(m)")
        writer.WriteLine("◎上載荷重                   " & Format(detc.jk, "0.000") & "(kN/m$U2$Z)")
        writer.WriteLine("◎基盤の減衰定数             " & Format(detc.gensui, "0.000"))

        ' The ten doms slots, 0 to 9, are scanned first only to count materials that have points,
        ' so the section heading is printed only when at least one exists.
        Dim st As Integer
        st = 0
        For no = 0 To 9
            If doms(no).ms > 0 Then st = st + 1
        Next

        If st > 0 Then

            writer.WriteLine("")
            writer.WriteLine("【任意の材料特性】")

            For no = 0 To 9
                If doms(no).ms > 0 Then
                    writer.WriteLine("◎" & doms(no).title)
                    writer.WriteLine(" NO   ひずみ  剛性比   減衰")
                    ' ms is the number of points for this material. Each row prints the strain to
                    ' six decimals, with the stiffness ratio and damping at the same index.
                    For i = 0 To doms(no).ms - 1
                        buf = moji(3, Format(i + 1, "0"))
                        buf = buf & moji(10, Format(doms(no).hz(i), "0.000000"))
                        buf = buf & moji(7, Format(doms(no).st(i), "0.000"))
                        buf = buf & moji(7, Format(doms(no).gt(i), "0.000"))
                        writer.WriteLine(buf)
                    Next
                End If
            Next
        End If

        ' In this table esw 0 reads する and 1 reads しない, the reverse of the 0/1 order used by the
        ' other switches.
        If dinf.eki = 1 Then
            writer.WriteLine("")
            writer.WriteLine("【液状化条件】")
            writer.WriteLine("◎地表面の設定               " + Choose(detc.tsw + 1, "地盤条件で設定した地表面を使用", "任意指定(" & Format(detc.tihyou, "0.000") & "m)"))
            writer.WriteLine("◎等価Ｎ値算定の有効上載圧   " & Format(detc.hosei_jatu, "0.000") & "(kN/m$U2$Z)を加算")
            writer.WriteLine(" NO  深度   N値  細粒   塑性   判定")
            For no = 0 To dcnt.ns - 1
                buf = moji(3, Format(no + 1, "0"))
                buf = buf & moji(7, Format(deki(no).snd, "0.000"))
                buf = buf & moji(5, Format(deki(no).nti, "0.0"))
                buf = buf & moji(7, Format(deki(no).sg, "0.000"))
                buf = buf & moji(7, Format(deki(no).ip, "0.000"))
                buf = buf + Choose(deki(no).esw + 1, "  する ", " しない")
                writer.WriteLine(buf)
            Next
        End If

        ' The waveform section is skipped entirely when dcnt.ws is zero.
        If dcnt.ws > 0 Then
            writer.WriteLine("")
            writer.WriteLine("【入力加速度波形】")
            writer.WriteLine("◎波形名称                   " & dwav.title)
            writer.WriteLine("◎最大加速度                 " & Format(dwav.max_wav, "0.000") & "(gal)")
            writer.WriteLine("◎時間                       " & Format(dwav.max_tim, "0.000") & "(s)")
            writer.WriteLine("◎データ数                   " & Format(dcnt.ws, "0") & "(個)")
            writer.WriteLine("◎時間間隔                   " & Format(dwav.tim, "0.000") & "(s)")
            ' nha is passed without +1, so its values start at 1: 1 gives 上昇波 and 4 gives 下降波.
            writer.WriteLine("◎入力波のタイプ             " + Choose(dwav.nha, "上昇波", "観測波", "開放基盤波", "下降波"))
            If dwav.max_sw = 1 Then writer.WriteLine("◎補間用最大値               " & Format(dwav.max, "0.000") & "(gal)")

        End If

        writer.Close()

        '履歴ファイル用
        fn = "JES00000.PDT"
        ' The history file is rewritten on each run. It holds a title line, then a line with the
        ' six dt and tm fields each in a width-4 cell followed by eight spaces and df, then the
        ' $N0 heading, then one $0 line for each page file listed below.
        writer = My.Computer.FileSystem.OpenTextFileWriter(fn, False, System.Text.Encoding.GetEncoding("shift_jis"))
        writer.WriteLine("入力条件チェックリスト")
        buf = moji(4, Format(dinf.dt(0), ""))
        buf = buf & moji(4, Format(dinf.dt(1), ""))
        buf = buf & moji(4, Format(dinf.dt(2), ""))
        buf = buf & moji(4, Format(dinf.tm(0), ""))
        buf = buf & moji(4, Format(dinf.tm(1), ""))
        buf = buf & moji(4, Format(dinf.tm(2), ""))
        buf = buf & Space(8) & dinf.df
        writer.WriteLine(buf)
        writer.WriteLine("$N0 入力条件チェックリスト")

        ' This is chk_list.tmp written above. It must already be closed at 325 before it is
        ' opened for reading here.
        fn = "chk_list.tmp"
        ' The temp file is cut into pages of at most 63 lines, for at most 100 pages (6300 lines);
        ' lines beyond that are not copied. Example: 130 lines give C_LIST00 and C_LIST01 with 63
        ' lines each and C_LIST02 with 4, plus three $0 entries in the history file.
        reader = My.Computer.FileSystem.OpenTextFileReader(fn, System.Text.Encoding.GetEncoding("shift_jis"))
        For no = 0 To 99
            fn = "C_LIST" & Format(no, "00") & ".PFM"
            ' The page file is created before the end check, so an empty temp file still creates
            ' C_LIST00.PFM but leaves it out of the history file.
            writer2 = My.Computer.FileSystem.OpenTextFileWriter(fn, False, System.Text.Encoding.GetEncoding("shift_jis"))
            If reader.EndOfStream = True Then Exit For
            writer.WriteLine("$0  C_LIST" & Format(no, "00") & ".PFM")
            ' Each page starts with its own file name and the fixed line count 63, followed by the
            ' copied lines.
            writer2.WriteLine(fn)
            writer2.WriteLine("63")

            For i = 0 To 62
                Dim tmpstr As String
                tmpstr = reader.ReadLine
                writer2.WriteLine(tmpstr)
                ' Checking for the end after each line stops a page at the last line, and the
                ' outer check then ends the page loop. A file of exactly 126 lines therefore gives
                ' two pages and no empty third one.
                If reader.EndOfStream = True Then Exit For
            Next
            writer2.Close()
            If reader.EndOfStream = True Then Exit For
        Next
        writer.Close()
        reader.Close()
        Exit Sub

E_END:
        MsgBox("チェックリスト作成に失敗しました。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")

        ' Streams opened before the failure are closed; any never assigned are still Nothing and
        ' are skipped.
        If writer IsNot Nothing Then writer.Close()
        If reader IsNot Nothing Then reader.Close()
        If writer2 IsNot Nothing Then writer2.Close()
    End Sub


End Module
