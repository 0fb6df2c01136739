' For each calculation depth, reads a stress time history and counts the runs that reach 60% of
' its peak, clearing the count at every sign change. From that count and the depth's ground values
' it derives a correction factor and an equivalent acceleration, and it classifies the wave as
' impact type or oscillation type. acc_hosei only stores these values in deki. stras_grid repeats
' the same steps, then grades each point through eki_point and fl_point and writes AeC_GRID7 and
' column 10 of AeC_GRID6. eki_grid clears AeC_GRID6 and fills it from deki, including the grade in
' kekka. FLIP_SW chooses the waveform source: STRAS.TXT when False, the in-memory ssendan_F table
' when True. Because eki_grid clears all of AeC_GRID6, it must run before stras_grid, or the
' labels stras_grid writes there are lost.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out dr, d1, nef, ca, the equivalent acceleration and h_type for each of the
    ''' dcnt.cal_ns depths, without touching any grid, and then sets dinf.h_eki to 1.
    ''' </summary>
    Private Sub acc_hosei()
        Dim sr1 As StreamReader
        Dim fnam, sendan As String
        Dim ic, i, m1 As Integer
        Dim max_s, max_t, s_nd As Double
        Dim max_num As Long
        Dim kaisu As Integer
        Dim s_amp As Double
        Dim hantei As Boolean
        Dim time_af As Double '加速度応答スペクトルの作用時間
        Dim hosei_a0 As Double '加速度補正係数
        Dim d_r As Double '地盤の減衰定数
        ' The upper bound is twav.ws, so the array has twav.ws + 1 slots, but only indexes 0 to
        ' twav.ws - 1 are filled and scanned.
        Dim strs(twav.ws) As Double '全時刻歴応答波形データ（直接法）

        ' With no samples there is nothing to scan, so every deki entry keeps its old values and
        ' h_eki is not set.
        If twav.ws = 0 Then
            Exit Sub
        End If

        'h_eki:0=位相差が出ないので再計算
        '      1=等価加速度の再計算終了
        '------------------------------------
        For ic = 1 To dcnt.cal_ns

            If FLIP_SW = False Then

                '波形全データを読み込む
                fnam = "STRAS.TXT"
                ' STRAS.TXT is opened again for each depth, and only this depth's column is taken
                ' from each record.
                sr1 = My.Computer.FileSystem.OpenTextFileReader(fnam, System.Text.Encoding.GetEncoding("UTF-8"))
                ' Skips one header line per calculation depth before the time records begin.
                For i = 0 To dcnt.cal_ns - 1
                    sendan = sr1.ReadLine()
                Next
                For i = 0 To twav.ws - 1
                    ' With more than 50 depths, each time step takes two lines. Depths 1 to 50 sit
                    ' in 12-character fields on the first line, starting after a leading
                    ' 12-character field. Depths 51 and up sit on the second line with no leading
                    ' field, so depth 51 is read from position 1 and depth 52 from position 13.
                    If dcnt.cal_ns > 50 Then
                        If ic > 50 Then
                            sendan = sr1.ReadLine()
                            sendan = sr1.ReadLine()
                            Dim li = ic - 51
                            strs(i) = Val(Mid(sendan, 12 * li + 1, 12))
                        Else
                            sendan = sr1.ReadLine()
                            ' Mid is 1-based, so depth ic is read from characters 12*ic+1 to
                            ' 12*ic+12. For ic = 1 that is characters 13 to 24. Val gives 0 when
                            ' the field has no leading number.
                            strs(i) = Val(Mid(sendan, 12 * ic + 1, 12))
                            sendan = sr1.ReadLine()
                        End If
                    Else
                        sendan = sr1.ReadLine()
                        strs(i) = Val(Mid(sendan, 12 * ic + 1, 12))
                    End If
                Next
                sr1.Close()

            Else

                ' Picks the first sublevel whose mslv_F boundary is more than 0.0001 below this
                ' point's level, found as dsou_F(0).hl minus the depth snd. If no boundary
                ' qualifies, the loop leaves m1 equal to dsou_cnt_F and that row of ssendan_F is
                ' read.
                For m1 = 0 To dsou_cnt_F - 1
                    If dsou_F(0).hl - deki_F(ic - 1).snd - mslv_F(m1 + 1) > 0.0001 Then Exit For
                Next
                ' The copy length comes from twav_F.ws, while every later scan runs over twav.ws
                ' samples.
                For i = 0 To twav_F.ws - 1
                    strs(i) = ssendan_F(m1, i)
                Next

            End If

            '最大値計算
            '----------------------------------------------
            max_s = 0 : max_t = 0 : max_num = 0
            ' Keeps both the absolute peak max_s and its signed value max_t. max_num is the
            ' 1-based index of the first sample that reaches the peak, so a later equal value does
            ' not replace it.
            For i = 0 To twav.ws - 1
                If max_s < Math.Abs(strs(i)) Then
                    max_s = Math.Abs(strs(i))
                    max_t = strs(i)
                    max_num = i + 1
                End If
            Next i

            '作用時間
            s_amp = max_s * 0.6
            ' Counts runs whose absolute value reaches 0.6 × max_s. hantei blocks a second count
            ' until the sign changes. Example: for 0.2, 0.7, 0.9, -0.3, 0.8, -1.0, the counts come
            ' at 0.7, 0.8 and -1.0, so kaisu is 3.
            hantei = False
            kaisu = 0
            For i = 0 To twav.ws - 1
                If s_amp <= Math.Abs(strs(i)) And hantei = False Then
                    hantei = True
                    kaisu = kaisu + 1
                End If
                ' The sign-change test looks one sample ahead, and the last sample has no
                ' successor, so it is skipped there.
                If i < twav.ws - 1 Then
                    If strs(i) >= 0 And strs(i + 1) < 0 Then
                        hantei = False
                    End If
                    If strs(i) < 0 And strs(i + 1) >= 0 Then
                        hantei = False
                    End If
                End If
            Next

            '加速度応答スペクトルの作用時間"Ta"
            'douro.h=170,r=0.05の加速度応答スペクトルの作用時間
            '-----------------------------------------------------------
            '地域区分に応じた地盤の減衰定数r
            d_r = 0.16 * Math.Sqrt(170 * deki(ic - 1).nti / (70 + deki(ic - 1).jatu))
            ' The ground damping is capped at 1.0 before rounding, which puts the lowest value of
            ' time_af from the next branch at 0.2 − 0.7 = −0.5.
            If d_r > 1.0 Then d_r = 1.0
            d_r = funMarume2(d_r, 3, 0, 0)
            deki(ic - 1).dr = d_r
            ' At dr = 2/7 both branches give 0, so time_af changes smoothly. Above that point it
            ' is negative. For example, dr = 0.5 gives 0.2 − 0.35 = −0.15.
            If d_r >= 2.0 / 7.0 Then
                time_af = 0.2 - 0.7 * d_r
            Else
                time_af = 0
            End If
            ' When hosei is 3 and k_34 is 0, the exponent is fixed at -0.3 whatever dr is.
            If deki(ic - 1).hosei = 3 And deki(ic - 1).k_34 = 0 Then
                time_af = -0.3
            End If
            time_af = funMarume2(time_af, 3, 0, 0)
            deki(ic - 1).d1 = time_af

            ' Nef is half the run count. The run count of 3 in the example above gives Nef = 1.5.
            s_nd = kaisu / 2 '波の平均応答Ｎｅｆの算定式（2.5）
            s_nd = funMarume2(s_nd, 3, 0, 0)
            deki(ic - 1).nef = s_nd

            '加速度補正係数
            hosei_a0 = 5 ^ -time_af * s_nd ^ time_af
            ' The factor equals (Nef/5)^time_af, so it is 1 when Nef = 5 or time_af = 0. Example:
            ' Nef = 2.5 and time_af = -0.3 give 0.5^-0.3 ≈ 1.231.
            hosei_a0 = funMarume2(hosei_a0, 3, 0, 0)
            deki(ic - 1).ca = hosei_a0

            '等価加速度"heq"
            '---------------------------------------------
            s_nd = deki(ic - 1).t_acc * (1 / hosei_a0)
            ' s_nd is reused here and now holds the equivalent acceleration, t_acc divided by the
            ' factor, instead of Nef.
            s_nd = funMarume2(s_nd, 3, 0, 0)
            ' Only one of h_acc and h_acc2 is written for each depth. h_acc2 is written only when
            ' hosei is 4 and k_34 is 1.
            If deki(ic - 1).hosei = 4 And deki(ic - 1).k_34 = 1 Then
                deki(ic - 1).h_acc2 = s_nd
            Else
                deki(ic - 1).h_acc = s_nd
            End If

            'type new
            'カット条件の検討
            '-------------------------------
            hantei = False
            ' Counts runs only up to and including the peak sample. The threshold is 0.6 × max_t
            ' on the same side as the peak, so a negative peak counts values at or below 0.6 ×
            ' max_t.
            kaisu = 0
            For i = 0 To max_num - 1
                If max_t >= 0.0 Then
                    If max_t * 0.6 <= strs(i) And hantei = False Then
                        hantei = True
                        kaisu = kaisu + 1
                    End If
                Else
                    If max_t * 0.6 >= strs(i) And hantei = False Then
                        hantei = True
                        kaisu = kaisu + 1
                    End If
                End If
                ' This bound uses the whole record, so at the peak sample the next sample is still
                ' checked. If that next sample changes sign, hantei is cleared and the peak's own
                ' run stays in the count.
                If i < twav.ws - 1 Then
                    If strs(i) >= 0 And strs(i + 1) < 0 Then
                        hantei = False
                    End If
                    If strs(i) < 0 And strs(i + 1) >= 0 Then
                        hantei = False
                    End If
                End If
            Next
            '最大値と同符号のラインでカットしたら一波少ないので
            If hantei = True Then
                ' Removes the run that holds the peak. In the example, only -1.0 reaches -0.6, at
                ' the last sample, so kaisu drops from 1 to 0 and the wave is impact type.
                kaisu = kaisu - 1
            End If

            '連の数による波の種類の判別
            If kaisu <= 2 Then
                ' h_type is 1 (impact type) for at most two runs before the peak and 2
                ' (oscillation type) otherwise.
                deki(ic - 1).h_type = 1
            Else
                deki(ic - 1).h_type = 2
            End If

        Next

        ' Marks that the equivalent accelerations have been recalculated.
        dinf.h_eki = 1

    End Sub

    ''' <summary>
    ''' Repeats the acc_hosei calculation for each depth. It then grades the point by the equivalent
    ''' acceleration and h_nti0, and shows the values and labels in AeC_GRID7 and in column 10 of
    ''' AeC_GRID6.
    ''' </summary>
    Private Sub stras_grid()
        Dim fnam, sendan As String
        Dim sr1 As StreamReader
        Dim ic, ii, ij As Integer
        Dim i, m1 As Integer
        Dim max_s, max_t As Double
        Dim max_num As Long
        Dim kaisu As Integer
        Dim s_amp As Double
        Dim hantei As Boolean
        Dim kati As Integer
        Dim time_af As Double '加速度応答スペクトルの作用時間
        Dim s_nd, heq As Double
        Dim hosei_a0 As Double '加速度補正係数
        Dim d_r As Double '地盤の減衰定数
        Dim hissu, hakei As String

        ' The grid is cleared before the twav.ws check, so an empty waveform still leaves
        ' AeC_GRID7 blank.
        If FLIP_SW = False Then

            '======地震動=========
            With AeC_GRID7
                For ii = 0 To .RowCount - 1
                    .Rows(ii).HeaderCell.Value = ""
                    For ij = 0 To .ColumnCount - 1
                        .Rows(ii).Cells(ij).Value = ""
                        .Rows(ii).Cells(ij).Style.ForeColor = Color.Black
                        .Rows(ii).Cells(ij).Style.BackColor = Color.White
                    Next
                Next
            End With

        End If

        If twav.ws = 0 Then
            Exit Sub
        End If

        ' The array is declared only after the empty-waveform exit, with upper bound twav.ws, the
        ' same as in acc_hosei.
        Dim strs(twav.ws) As Double '全時刻歴応答波形データ（直接法）

        'h_eki:0=位相差が出ないので再計算
        '      1=等価加速度の再計算終了
        '------------------------------------
        For ic = 1 To dcnt.cal_ns

            If FLIP_SW = False Then

                '波形全データを読み込む
                fnam = "STRAS.TXT"
                sr1 = My.Computer.FileSystem.OpenTextFileReader(fnam, System.Text.Encoding.GetEncoding("UTF-8"))
                For i = 0 To dcnt.cal_ns - 1
                    sendan = sr1.ReadLine()
                Next
                For i = 0 To twav.ws - 1
                    If dcnt.cal_ns > 50 Then
                        If ic > 50 Then
                            sendan = sr1.ReadLine()
                            sendan = sr1.ReadLine()
                            Dim li = ic - 51
                            strs(i) = Val(Mid(sendan, 12 * li + 1, 12))
                        Else
                            sendan = sr1.ReadLine()
                            strs(i) = Val(Mid(sendan, 12 * ic + 1, 12))
                            sendan = sr1.ReadLine()
                        End If
                    Else
                        sendan = sr1.ReadLine()
                        strs(i) = Val(Mid(sendan, 12 * ic + 1, 12))
                    End If
                Next
                sr1.Close()

            Else

                ' Uses the same sublevel search as acc_hosei. If nothing qualifies, m1 equals
                ' dsou_cnt_F.
                For m1 = 0 To dsou_cnt_F - 1
                    If dsou_F(0).hl - deki_F(ic - 1).snd - mslv_F(m1 + 1) > 0.0001 Then Exit For
                Next
                For i = 0 To twav_F.ws - 1
                    strs(i) = ssendan_F(m1, i)
                Next

            End If

            '最大値計算
            '----------------------------------------------
            max_s = 0 : max_t = 0 : max_num = 0
            For i = 0 To twav.ws - 1
                If max_s < Math.Abs(strs(i)) Then
                    max_s = Math.Abs(strs(i))
                    max_t = strs(i)
                    max_num = i + 1
                End If
            Next i

            '作用時間
            s_amp = max_s * 0.6
            hantei = False
            kaisu = 0
            For i = 0 To twav.ws - 1
                If s_amp <= Math.Abs(strs(i)) And hantei = False Then
                    hantei = True
                    kaisu = kaisu + 1
                End If
                If i < twav.ws - 1 Then
                    If strs(i) >= 0 And strs(i + 1) < 0 Then
                        hantei = False
                    End If
                    If strs(i) < 0 And strs(i + 1) >= 0 Then
                        hantei = False
                    End If
                End If
            Next

            '加速度応答スペクトルの作用時間"Ta"
            'douro.h=170,r=0.05の加速度応答スペクトルの作用時間
            '-----------------------------------------------------------
            '地域区分に応じた地盤の減衰定数r
            d_r = 0.16 * Math.Sqrt(170 * deki(ic - 1).nti / (70 + deki(ic - 1).jatu))
            If d_r > 1.0 Then d_r = 1.0
            d_r = funMarume2(d_r, 3, 0, 0)
            deki(ic - 1).dr = d_r
            If d_r >= 2.0 / 7.0 Then
                time_af = 0.2 - 0.7 * d_r
            Else
                time_af = 0
            End If
            If deki(ic - 1).hosei = 3 And deki(ic - 1).k_34 = 0 Then
                time_af = -0.3
            End If
            time_af = funMarume2(time_af, 3, 0, 0)
            deki(ic - 1).d1 = time_af

            ' Unlike acc_hosei, the equivalent acceleration goes into heq, so s_nd still holds Nef
            ' when column 3 of the grid is written.
            s_nd = kaisu / 2 '波の平均応答Ｎｅｆの算定式（2.5）
            s_nd = funMarume2(s_nd, 3, 0, 0)
            deki(ic - 1).nef = s_nd

            '加速度補正係数
            hosei_a0 = 5 ^ -time_af * s_nd ^ time_af
            hosei_a0 = funMarume2(hosei_a0, 3, 0, 0)
            deki(ic - 1).ca = hosei_a0

            '等価加速度"heq"
            '---------------------------------------------
            heq = deki(ic - 1).t_acc * (1 / hosei_a0)
            heq = funMarume2(heq, 3, 0, 0)
            ' Only h_acc2 is updated here. h_acc is not written, so the grid shows whatever value
            ' it already held.
            If deki(ic - 1).hosei = 4 And deki(ic - 1).k_34 = 1 Then
                deki(ic - 1).h_acc2 = heq
            End If

            'type new
            'カット条件の検討
            '-------------------------------
            hantei = False
            kaisu = 0
            For i = 0 To max_num - 1
                If max_t >= 0.0 Then
                    If max_t * 0.6 <= strs(i) And hantei = False Then
                        hantei = True
                        kaisu = kaisu + 1
                    End If
                Else
                    If max_t * 0.6 >= strs(i) And hantei = False Then
                        hantei = True
                        kaisu = kaisu + 1
                    End If
                End If
                If i < twav.ws - 1 Then
                    If strs(i) >= 0 And strs(i + 1) < 0 Then
                        hantei = False
                    End If
                    If strs(i) < 0 And strs(i + 1) >= 0 Then
                        hantei = False
                    End If
                End If
            Next
            '最大値と同符号のラインでカットしたら一波少ないので
            If hantei = True Then
                kaisu = kaisu - 1
            End If

            '連の数による波の種類の判別
            If kaisu <= 2 Then
                ' The text is written only to grid column 7, while h_type keeps the numeric form
                ' of the same choice.
                hakei = "衝撃型"
                deki(ic - 1).h_type = 1
            Else
                hakei = "振動型"
                deki(ic - 1).h_type = 2
            End If

            '２次地盤種別の判定
            '-----------------------------------------------
            kati = eki_point(ic, heq, deki(ic - 1).h_nti0)
            ' A grade of 0 becomes 4 when h_nti0 is above 30.
            If kati = 0 AndAlso deki(ic - 1).h_nti0 > 30.0 Then kati = 4
            ' A negative kekka in deki overrides the grade from eki_point, so the -1, -2 and -3
            ' markers carry through.
            If deki(ic - 1).kekka < 0 Then kati = deki(ic - 1).kekka
            ' h_fl, HGA and HGN start at -1. Only h_fl is recalculated, only when the grade is not
            ' negative, and it is reset to -1 when heq is above 600.
            deki(ic - 1).h_fl = -1 : deki(ic - 1).HGA = -1 : deki(ic - 1).HGN = -1
            If kati >= 0 Then
                deki(ic - 1).h_fl = fl_point(ic, heq, deki(ic - 1).h_nti0, 1)
                If heq > 600 Then
                    deki(ic - 1).h_fl = -1
                End If

            End If
            ' Stores the grade in h_kekka. The kekka set by earlier steps is left as it is.
            deki(ic - 1).h_kekka = kati
            hissu = ""
            ' Grades 1 to 4 are shown as the Unicode Roman numerals Ⅰ to Ⅳ. Negative grades and 0
            ' are shown as markers.
            Select Case kati
                Case -2
                    hissu = "*2"
                Case -3
                    hissu = "*3"
                Case -1
                    hissu = "-"
                Case 0
                    hissu = "*1"
                Case 1
                    hissu = "" & ChrW(&H2160)
                Case 2
                    hissu = "" & ChrW(&H2161)
                Case 3
                    hissu = "" & ChrW(&H2162)
                Case 4
                    hissu = "" & ChrW(&H2163)
                    If deki(ic - 1).h_nti0 > 30.0 Then
                        hissu = hissu + "*1"
                    End If
            End Select
            '修正:2024.12.4:Ⅲ(Ⅳ)を防止する
            If deki(ic - 1).k_34 = 1 AndAlso (kati >= 0 And kati <= 2) Then
                ' With k_34 = 1, grades 0 to 2 are wrapped, so grade 2 shows as "Ⅲ(Ⅱ)" and grade 0
                ' as "Ⅲ(*1)". Grades 3 and 4 are left as they are.
                hissu = "Ⅲ(" + hissu + ")"
            End If

            'GridView表示・記録
            '--------------------------------------------
            If FLIP_SW = False Then

                '60  Grid7へ
                '8.3.2020:CONTROL対応
                AeC_GRID7.Rows(ic - 1).HeaderCell.Value = CStr(ic)
                ' Grid rows follow the depth order, row ic − 1 for depth ic, so both grids need at
                ' least dcnt.cal_ns rows.
                AeC_GRID7.Rows(ic - 1).Cells(0).Value = Format(deki(ic - 1).snd, "##0.000")

                AeC_GRID7.Rows(ic - 1).Cells(1).Value = Format(d_r, "##0.000")
                AeC_GRID7.Rows(ic - 1).Cells(2).Value = Format(time_af, "##0.000")
                AeC_GRID7.Rows(ic - 1).Cells(3).Value = Format(s_nd, "##0.0")
                AeC_GRID7.Rows(ic - 1).Cells(4).Value = Format(hosei_a0, "##0.000")
                ' h_acc is shown here even though this routine does not set it, so the value comes
                ' from acc_hosei or earlier code.
                AeC_GRID7.Rows(ic - 1).Cells(5).Value = Format(deki(ic - 1).h_acc, "##0.000")

                ' Column 6 is filled only when k_34 is 1 and otherwise stays blank from the
                ' clearing above.
                If deki(ic - 1).k_34 = 1 Then AeC_GRID7.Rows(ic - 1).Cells(6).Value = Format(deki(ic - 1).h_acc2, "##0.000")

                AeC_GRID7.Rows(ic - 1).Cells(7).Value = hakei
                AeC_GRID7.Rows(ic - 1).Cells(8).Value = hissu
                ' Overwrites the label that eki_grid put in column 10 of AeC_GRID6 with this
                ' routine's grade.
                AeC_GRID6.Rows(ic - 1).Cells(10).Value = hissu

                AeC_GRID7.Rows(ic - 1).Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                AeC_GRID7.Rows(ic - 1).Cells(8).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' Grades 1 to 4 each get their own background colour, and the same colour is used
                ' in both grids.
                If kati = 4 Then AeC_GRID7.Rows(ic - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xC0C0FF")
                If kati = 3 Then AeC_GRID7.Rows(ic - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                If kati = 2 Then AeC_GRID7.Rows(ic - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
                If kati = 1 Then AeC_GRID7.Rows(ic - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xFFC0C0")

                If kati = 4 Then AeC_GRID6.Rows(ic - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0C0FF")
                If kati = 3 Then AeC_GRID6.Rows(ic - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                If kati = 2 Then AeC_GRID6.Rows(ic - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
                If kati = 1 Then AeC_GRID6.Rows(ic - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xFFC0C0")
                ' Wrapped labels get the grade 3 colour, which replaces the colour set above for
                ' grades 1 and 2.
                If deki(ic - 1).k_34 = 1 AndAlso (kati >= 0 And kati <= 2) Then
                    AeC_GRID7.Rows(ic - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                    AeC_GRID6.Rows(ic - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                End If

            End If

        Next

        ' Ends any cell edit in progress so the grids show the values just written.
        If FLIP_SW = False Then
            AeC_GRID7.EndEdit()
            AeC_GRID6.EndEdit()
        End If

        ' Sets the same completion flag as acc_hosei.
        dinf.h_eki = 1

    End Sub

    ''' <summary>
    ''' Clears AeC_GRID6 and fills one row per depth from deki: ground values, the three h_nti
    ''' results, stm, t_acc and a grade label from kekka. Cell colours and red text mark special
    ''' cases. Nothing is done when FLIP_SW is True.
    ''' </summary>
    Private Sub eki_grid()
        Dim hissu As String
        Dim Waisan, result_t3, result_t4 As String

        If FLIP_SW = False Then

            '=====深度別地震波================
            With AeC_GRID6
                For ic = 0 To .RowCount - 1
                    .Rows(ic).HeaderCell.Value = ""
                    For id = 0 To .ColumnCount - 1
                        .Rows(ic).Cells(id).Value = ""
                        .Rows(ic).Cells(id).Style.ForeColor = Color.Black
                        .Rows(ic).Cells(id).Style.BackColor = Color.White
                    Next
                Next
            End With

            ' Rows are filled in depth order, and the loop stops early once a point reaches the
            ' base level.
            For klay = 0 To dcnt.cal_ns - 1

                If dcnt.ds > 0 Then
                    ' Stops at the first point whose level, dsou(0).hl minus snd, is not more than
                    ' 0.0001 above the last layer's hl. That row and all deeper rows stay blank.
                    If 0.0001 > dsou(0).hl - deki(klay).snd - dsou(dcnt.ds - 1).hl Then Exit For
                End If

                ' Uses the same label mapping as stras_grid, but based on the kekka value already
                ' in deki.
                Select Case deki(klay).kekka
                    Case -2
                        hissu = "*2"
                    Case -3
                        hissu = "*3"
                    Case -1
                        hissu = "-"
                    Case 0
                        hissu = "*1"
                    Case 1
                        hissu = "" & ChrW(&H2160)
                    Case 2
                        hissu = "" & ChrW(&H2161)
                    Case 3
                        hissu = "" & ChrW(&H2162)
                    Case 4
                        hissu = "" & ChrW(&H2163)
                        If deki(klay).h_nti0 > 30.0 Then
                            hissu = hissu + "*1"
                        End If
                End Select
                '修正:2024.12.4:Ⅲ(Ⅳ)を防止する
                If deki(klay).k_34 = 1 AndAlso (deki(klay).kekka >= 0 And deki(klay).kekka <= 2) Then
                    ' With k_34 = 1 and a kekka of 0 to 2, an h_nti0 above 30 shows "Ⅳ*1".
                    ' Otherwise the label is wrapped as "Ⅲ(...)".
                    If deki(klay).h_nti0 > 30.0 Then
                        hissu = "" & ChrW(&H2163) + "*1"
                    Else
                        hissu = "" & ChrW(&H2162) + "(" + hissu + ")"
                    End If
                End If

                ' Values below -90 leave the cell blank.
                If deki(klay).h_nti1 >= -90.0 Then
                    Waisan = Format(deki(klay).h_nti1, "##0.000")
                Else
                    Waisan = ""
                End If
                If deki(klay).h_nti2 >= -90.0 Then
                    result_t3 = Format(deki(klay).h_nti2, "##0.000")
                Else
                    result_t3 = ""
                End If
                If deki(klay).h_nti3 >= -90.0 Then
                    result_t4 = Format(deki(klay).h_nti3, "##0.000")
                Else
                    result_t4 = ""
                End If

                AeC_GRID6.Rows(klay).HeaderCell.Value = CStr(klay + 1)
                AeC_GRID6.Rows(klay).Cells(0).Value = Format(deki(klay).snd, "##0.000")
                AeC_GRID6.Rows(klay).Cells(1).Value = Format(deki(klay).nti, "##0.0")
                AeC_GRID6.Rows(klay).Cells(2).Value = Format(deki(klay).jatu, "##0.000")
                AeC_GRID6.Rows(klay).Cells(3).Value = Format(deki(klay).jatu2, "##0.000")
                ' t_nti is blanked only when both h_nti1 and h_nti3 are blank. A value in h_nti2
                ' alone does not keep it.
                If Waisan.Equals("") And result_t4.Equals("") Then
                    AeC_GRID6.Rows(klay).Cells(4).Value = ""
                Else
                    AeC_GRID6.Rows(klay).Cells(4).Value = Format(deki(klay).t_nti, "##0.000")
                End If
                AeC_GRID6.Rows(klay).Cells(5).Value = Waisan
                AeC_GRID6.Rows(klay).Cells(6).Value = result_t3
                AeC_GRID6.Rows(klay).Cells(7).Value = result_t4
                AeC_GRID6.Rows(klay).Cells(8).Value = Format(deki(klay).stm, "##0.000")
                AeC_GRID6.Rows(klay).Cells(9).Value = Format(deki(klay).t_acc, "##0.000")
                AeC_GRID6.Rows(klay).Cells(10).Value = hissu
                AeC_GRID6.Rows(klay).Cells(10).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' Uses the same colours as stras_grid, keyed to kekka.
                If deki(klay).kekka = 4 Then
                    AeC_GRID6.Rows(klay).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0C0FF")
                End If
                If deki(klay).kekka = 3 Then
                    AeC_GRID6.Rows(klay).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                End If
                If deki(klay).kekka = 2 Then
                    AeC_GRID6.Rows(klay).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
                End If
                If deki(klay).kekka = 1 Then
                    AeC_GRID6.Rows(klay).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xFFC0C0")
                End If
                ' The colour follows the label rewrite above: grade 4 colour for "Ⅳ*1", grade 3
                ' colour for the wrapped label.
                If deki(klay).k_34 = 1 AndAlso (deki(klay).kekka >= 0 And deki(klay).kekka <= 2) Then
                    If deki(klay).h_nti0 > 30.0 Then
                        AeC_GRID6.Rows(klay).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0C0FF")
                    Else
                        AeC_GRID6.Rows(klay).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                    End If
                End If
                ' Red text marks the input cell linked to the marker: t_nti for -3 and the jatu
                ' column for -2.
                If deki(klay).kekka = -3 Then
                    AeC_GRID6.Rows(klay).Cells(4).Style.ForeColor = Color.Red
                End If
                If deki(klay).kekka = -2 Then
                    AeC_GRID6.Rows(klay).Cells(2).Style.ForeColor = Color.Red
                End If
                ' For kekka 0, red goes on the three h_nti cells when h_nti0 is above 30 or below
                ' 0, and on t_acc otherwise.
                If deki(klay).kekka = 0 Then
                    If deki(klay).h_nti0 > 30.0 Then
                        AeC_GRID6.Rows(klay).Cells(5).Style.ForeColor = Color.Red
                        AeC_GRID6.Rows(klay).Cells(6).Style.ForeColor = Color.Red
                        AeC_GRID6.Rows(klay).Cells(7).Style.ForeColor = Color.Red
                    ElseIf deki(klay).h_nti0 < 0.0 Then
                        AeC_GRID6.Rows(klay).Cells(5).Style.ForeColor = Color.Red
                        AeC_GRID6.Rows(klay).Cells(6).Style.ForeColor = Color.Red
                        AeC_GRID6.Rows(klay).Cells(7).Style.ForeColor = Color.Red
                    Else
                        AeC_GRID6.Rows(klay).Cells(9).Style.BackColor = Color.White
                        AeC_GRID6.Rows(klay).Cells(9).Style.ForeColor = Color.Red
                    End If
                End If
                ' An h_nti0 above 30 turns the three h_nti cells red whatever the value of kekka.
                If deki(klay).h_nti0 > 30.0 Then
                    AeC_GRID6.Rows(klay).Cells(5).Style.ForeColor = Color.Red
                    AeC_GRID6.Rows(klay).Cells(6).Style.ForeColor = Color.Red
                    AeC_GRID6.Rows(klay).Cells(7).Style.ForeColor = Color.Red
                End If
            Next

            ' Ends any cell edit in progress in AeC_GRID6.
            AeC_GRID6.EndEdit()

        End If

    End Sub

End Class
