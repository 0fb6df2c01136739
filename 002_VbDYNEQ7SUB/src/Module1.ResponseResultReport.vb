' Builds the print job for the spectrum and seismic response report. It appends page directives to
' a report list file, then writes a drawing file that holds four side-by-side depth profiles. One
' routine does everything and picks between two parallel data sets by Form1.FLIP_SW: the module
' arrays ksokudo, sheni, sendan, hizumi and soeplv, or their _F counterparts with mslv_F. The list
' file is written and closed before the drawing file is opened, and the list names that drawing
' file, so both parts must agree on the file names. Any runtime error jumps to one handler, which
' shows a message and closes the open writer.
Imports System.IO.Directory
Imports System.Text

Partial Module Module1
    '############################################################################
    '''スペクトルの帳票を作成
    ''' <summary>
    ''' スペクトルの帳票を作成
    ''' </summary>
    ''' <remarks>
    ''' 【機能説明】<br/>
    ''' スペクトルの帳票を作成する<br/>
    ''' 【変更履歴】<br/>
    ''' ・Ver7.1.0 C#コメント挿入<br/>
    ''' </remarks>
    Public Sub fu_spe_prn()
        ' sw serves two files in turn: first the page list, opened in append mode, then the
        ' drawing file, opened for overwrite; the error handler closes whichever one it still
        ' refers to.
        Dim sw As IO.StreamWriter
        Dim i As Integer
        ' 額x and 額y receive the boundary crossing point from funCal_ktn when a strain segment
        ' leaves the log-scale panel.
        Dim 額x As Double, 額y As Double
        ' Every file name below is relative, so the drive and directory change must come first;
        ' otherwise the list, the SOEP_ANS check and the drawing would all use whatever directory
        ' happened to be current.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' The handler is set after the directory change, so a failure in ChDrive or ChDir is not
        ' routed to err2.
        On Error GoTo err2
        ' Opened with append set to True, so each call adds pages to the end of any existing list
        ' instead of replacing it; the two modes write to different list files.
        If Form1.FLIP_SW = False Then
            sw = My.Computer.FileSystem.OpenTextFileWriter("JES00020.PDT", True, System.Text.Encoding.GetEncoding("shift_jis"))
        Else
            sw = My.Computer.FileSystem.OpenTextFileWriter("JES00F20.PDT", True, System.Text.Encoding.GetEncoding("shift_jis"))
        End If
        ' Only the non-FLIP list gets the acceleration response spectrum page; both modes get the
        ' Fourier spectrum page, each pointing at its own drawing file.
        If Form1.FLIP_SW = False Then
            ' Each page starts with a "$M1" title line followed by "$0" lines that name a form
            ' file or a drawing file; the drawing names keep the leading spaces exactly as
            ' written.
            sw.WriteLine("$M1 加速度応答スペクトル")
            sw.WriteLine("$0  V2_GYO01.PFM")
            sw.WriteLine("$0                  OT_SPE2.PZK")
        End If
        sw.WriteLine("$M1 加速度フーリエスペクトル")
        sw.WriteLine("$0  V2_GYO01.PFM")
        If Form1.FLIP_SW = False Then
            sw.WriteLine("$0                  FU_SPE.PZK")
        Else
            sw.WriteLine("$0                  FU_SPE_F.PZK")
        End If
        ' Dir returns an empty string when no SOEP_ANS exists in the current directory, which is
        ' DYN_PATH by now. In that case, in non-FLIP mode, the list ends after the spectrum pages
        ' and neither the result table nor CALSTR_S.PZK is produced. FLIP mode never takes this
        ' exit.
        If Form1.FLIP_SW = False And Dir("SOEP_ANS", FileAttribute.Normal) = "" Then
            sw.Close()
            Exit Sub
        End If

        '地震時応答解析結果一覧（地表面一覧）
        If Form1.FLIP_SW = False Then
            ' Result table for the non-FLIP data: a header form, then one record for each layer
            ' index from 0 to dsou_cnt-1. Each record is opened by "$R  3" and the HIZUMI01.PFM
            ' form and is filled with fields keyed 00 to 09.
            sw.WriteLine("$R  10")
            sw.WriteLine("$M1 地震時応答解析結果一覧")
            sw.WriteLine("$0  V2_GYO01.PFM")
            sw.WriteLine("$H  HIZUMI00.PFM")
            sw.WriteLine("$0  HIZUMI00.PFM")
            For i = 0 To dsou_cnt - 1
                sw.WriteLine("$R  3")
                sw.WriteLine("$0  HIZUMI01.PFM")
                ' Field 00 is the one-based row number. Fields 01 to 04 come from arrays with a
                ' value at every index and are formatted to three decimals, so 12.3456 prints as
                ' "12.346".
                sw.WriteLine("00  " & Format$(i + 1, "") & " ")
                sw.WriteLine("01  " & Format$(soeplv(i), "0.000") & " ")
                sw.WriteLine("02  " & Format$(ksokudo(i), "0.000") & " ")
                sw.WriteLine("03  " & Format$(zheni(i), "0.000") & " ")
                sw.WriteLine("04  " & Format$(sheni(i), "0.000") & " ")

                ' The last index gets only dashes for fields 05 to 09, because sendan, hizumi,
                ' syusoku, gousei1 and gensui are read up to index dsou_cnt-2 only; the profile
                ' loops below stop at the same bound.
                If i = dsou_cnt - 1 Then
                    sw.WriteLine("05  - ")
                    sw.WriteLine("06  - ")
                    sw.WriteLine("07  - ")
                    sw.WriteLine("08  - ")
                    sw.WriteLine("09  - ")
                Else
                    ' Fields go out in the order 05, 06, 09, then 07 and 08, each carrying its
                    ' two-digit key.
                    sw.WriteLine("05  " & Format$(sendan(i), "0.000") & " ")
                    sw.WriteLine("06  " & Format$(hizumi(i), "0.000") & " ")
                    sw.WriteLine("09  " & Format$(syusoku(i), "0.000") & " ")
                    '20161111
                    If dinf.keisan = 1 Then
                        sw.WriteLine("07  - ")
                        sw.WriteLine("08  - ")
                    Else
                        sw.WriteLine("07  " & Format$(gousei1(i), "0") & " ")
                        sw.WriteLine("08  " & Format$(gensui(i) * 100, "0.000") & " ")
                    End If
                End If
            Next i
            ' A "$H" line with no form name follows the last record, pairing with the "$H
            ' HIZUMI00.PFM" line written before the loop.
            sw.WriteLine("$H  ")
        Else
            ' The FLIP table uses its own header and record forms (HIZUMI10 and HIZUMI11) and only
            ' fields 00 to 06, with dsou_cnt_F records. Field 01 is the mslv_F elevation and field
            ' 03 comes from sokudo_F.
            sw.WriteLine("$R  10")
            sw.WriteLine("$M1 解析結果-応答一覧")
            sw.WriteLine("$0  V2_GYO01.PFM")
            sw.WriteLine("$H  HIZUMI10.PFM")
            sw.WriteLine("$0  HIZUMI10.PFM")
            For i = 0 To dsou_cnt_F - 1
                sw.WriteLine("$R  3")
                sw.WriteLine("$0  HIZUMI11.PFM")
                sw.WriteLine("00  " & Format$(i + 1, "") & " ")
                sw.WriteLine("01  " & Format$(mslv_F(i), "0.000") & " ")
                sw.WriteLine("02  " & Format$(ksokudo_F(i), "0.000") & " ")
                sw.WriteLine("03  " & Format$(sokudo_F(i), "0.000") & " ")
                sw.WriteLine("04  " & Format$(sheni_F(i), "0.000") & " ")

                ' As in the other table, the last record shows dashes for 05 and 06, since
                ' sendan_F and hizumi_F are used only up to index dsou_cnt_F-2.
                If i = dsou_cnt_F - 1 Then
                    sw.WriteLine("05  - ")
                    sw.WriteLine("06  - ")
                Else
                    sw.WriteLine("05  " & Format$(sendan_F(i), "0.000") & " ")
                    sw.WriteLine("06  " & Format$(hizumi_F(i), "0.000") & " ")
                End If
            Next i
            ' Same closing "$H" line as the non-FLIP table.
            sw.WriteLine("$H  ")
        End If

        '地震時応答解析結果図

        sw.WriteLine("$0  V2_GYO01.PFM")
        ' The chart page names the drawing file that the rest of this routine generates,
        ' CALSTR_S.PZK or CALSTR_F.PZK depending on the mode.
        sw.WriteLine("$R  35")
        sw.WriteLine("$M1 地震時応答解析結果図")
        sw.WriteLine("$0  V2_GYO01.PFM")
        If Form1.FLIP_SW = False Then
            sw.WriteLine("$0                  CALSTR_S.PZK")
        Else
            sw.WriteLine("$0                  CALSTR_F.PZK")
        End If
        ' The list must be closed here, because the same variable sw is reassigned to the drawing
        ' writer next.
        sw.Close()

        Dim j As Integer
        ' kaisu holds the rounded axis maximum of the current panel, kaikyu its tick step and
        ' kanten the axis minimum, which is always 0 here. haba is a scratch x value and later the
        ' strain axis width of 4.
        Dim haba As Double, kaisu As Double, kaikyu As Integer, kanten As Double
        ' span1 and span2 are the top and bottom elevations of the vertical axis shared by all
        ' panels; spanj1, spanj2, spanjk and spanj2b are drawing coordinates for the current point
        ' or segment.
        Dim spanjk As Integer, spanj1 As Integer, spanj2 As Integer, spanj2b As Integer
        Dim span1 As Integer, span2 As Integer
        Dim spanlg As Double
        If Form1.FLIP_SW = False Then
            ' Opened with append set to False, so the drawing is rebuilt from scratch on every
            ' call. The file starts with its own name and "46,34", followed by the four panel
            ' frames.
            sw = My.Computer.FileSystem.OpenTextFileWriter("CALSTR_S.PZK", False, System.Text.Encoding.GetEncoding("shift_jis"))
            sw.WriteLine("CALSTR_S.PZK")
            sw.WriteLine("46,34")
            ' Four frames, each 900 units wide and 3000 tall (y from 300 to 3300), at x 300, 1300,
            ' 2300 and 3300. They hold acceleration, displacement, shear stress and shear strain,
            ' in that order.
            sw.WriteLine("L 0300 0300 0300 3300 0 3")
            sw.WriteLine("L 1200 0300 1200 3300 0 3")
            sw.WriteLine("L 0300 0300 1200 0300 0 3")
            sw.WriteLine("L 0300 3300 1200 3300 0 3")
            sw.WriteLine("L 1300 0300 1300 3300 0 3")
            sw.WriteLine("L 2200 0300 2200 3300 0 3")
            sw.WriteLine("L 1300 0300 2200 0300 0 3")
            sw.WriteLine("L 1300 3300 2200 3300 0 3")
            sw.WriteLine("L 2300 0300 2300 3300 0 3")
            sw.WriteLine("L 3200 0300 3200 3300 0 3")
            sw.WriteLine("L 2300 0300 3200 0300 0 3")
            sw.WriteLine("L 2300 3300 3200 3300 0 3")
            sw.WriteLine("L 3300 0300 3300 3300 0 3")
            sw.WriteLine("L 4200 0300 4200 3300 0 3")
            sw.WriteLine("L 3300 0300 4200 0300 0 3")
            sw.WriteLine("L 3300 3300 4200 3300 0 3")
            ' Rounds the top elevation up to a multiple of 5: doubling, adding 9.999, truncating
            ' to tens and then halving gives a ceiling in steps of 5. With hl 12.3,
            ' Int(34.599*0.1) is 3, so the top is 3*10*0.5 = 15; with hl 10, Int(2.9999) is 2,
            ' giving 10.
            span1 = Int((dsou(0).hl * 2 + 9.999) * 0.1) * 10 * 0.5
            ' The bottom uses the absolute value so that the same ceiling trick works for negative
            ' elevations; the sign is restored just below.
            span2 = Int((System.Math.Abs(dsou(dcnt.ds - 1).hl) * 2 + 9.999) * 0.1) * 10 * 0.5  '20130131

            ' A bottom at or below zero is negated, so -23.4 becomes 25 and then -25. A positive
            ' bottom is lowered by 5, so 3.2 becomes 5 and then 0. Either way the axis reaches at
            ' least down to the last layer.
            If dsou(dcnt.ds - 1).hl <= 0 Then
                span2 = span2 * -1
            Else
                span2 = span2 - 5
            End If

            ' Guards every later division by span1 - span2, which would be zero if the top and
            ' bottom rounded to the same value.
            If span1 = span2 Then
                span2 = span2 - 5
            End If

            ' Draws interior elevation grid lines every 5 m across all four panels in style "1 1",
            ' skipping the top and bottom, which are frame edges. An elevation e maps to y = 300 +
            ' Int(3000*(span1-e)/(span1-span2)). With span1 15 and span2 -25, e = 0 lands at 300 +
            ' 1125 = 1425.
            For i = span2 + 5 To span1 - 1 Step 5
                spanj1 = Int(300 + Int(3000 * ((span1 - i) / (span1 - span2))))
                sw.WriteLine("L 0300 " & Format$(spanj1, "0000") & " 1200 " & Format$(spanj1, "0000") & " 1 1")
                sw.WriteLine("L 1300 " & Format$(spanj1, "0000") & " 2200 " & Format$(spanj1, "0000") & " 1 1")
                sw.WriteLine("L 2300 " & Format$(spanj1, "0000") & " 3200 " & Format$(spanj1, "0000") & " 1 1")
                sw.WriteLine("L 3300 " & Format$(spanj1, "0000") & " 4200 " & Format$(spanj1, "0000") & " 1 1")
            Next i
            ' Labels run from top to bottom in steps of 5. Each is placed 30 below its grid line
            ' at x 160 and right-aligned to four characters with leading spaces, so "-25" gets one
            ' space.
            For i = span1 To span2 Step -5
                spanj1 = Int(300 + Int(3000 * ((span1 - i) / (span1 - span2))) + 30)
                sw.WriteLine("K 0160 " & Format$(spanj1, "0000") & " 0060 0060 00 1")
                sw.WriteLine(Space(4 - Len(Format$(i, ""))) & Format$(i, ""))
            Next i

            ' Axis caption, written as a "K" positioning line followed by the text line; unlike
            ' the other "K" lines, this one carries 90 in its fifth field.
            spanj1 = 2000
            sw.WriteLine("K 0100 " & Format$(spanj1, "0000") & " 0080 0080 90 1")
            sw.WriteLine("標高 (m)")

            kaisu = 0
            kanten = 0
            ' Acceleration axis maximum: the largest ksokudo, rounded to the next multiple of 100
            ' strictly above it. For example, 345 gives Int(4.45)*100 = 400, and 400 gives 500.
            For i = 0 To dsou_cnt - 1
                If kaisu < ksokudo(i) Then kaisu = ksokudo(i)
            Next i
            kaisu = (Int((kaisu + 100) * 0.01)) * 100

            ' Tick step chosen by the axis range; the step for ranges of 300 and 400 comes from
            ' D_DTS.
            If kaisu <= 100 Then
                kaikyu = 25
            ElseIf kaisu <= 200 Then
                kaikyu = 50
            ElseIf kaisu <= 400 Then
                kaikyu = D_DTS   '20130131
            ElseIf kaisu <= 500 Then
                kaikyu = 125
            ElseIf kaisu <= 600 Then
                kaikyu = 200
            ElseIf kaisu <= 700 Then
                kaikyu = 175
            ElseIf kaisu <= 800 Then
                kaikyu = 200
            Else
                ' Above 800 the step is half the range, so only the midpoint gets an interior grid
                ' line.
                kaikyu = kaisu * 0.5
            End If
            ' Interior vertical grid lines at each step, excluding 0 and kaisu, which coincide
            ' with the frame edges; a value v maps to x = 300 + Int(900*v/kaisu).
            For i = kanten + kaikyu To kaisu - kaikyu Step kaikyu
                haba = Int(300 + Int(900 * ((i - kanten) / (kaisu - kanten))))
                sw.WriteLine("L " & Format$(haba, "0000") & " 0300 " & Format$(haba, "0000") & " 3300 1 1")
            Next i
            ' Only tick values divisible by 10 get a label, each shifted left by 15 units per
            ' character to centre it. For example, a range of 500 with step 125 draws grid lines
            ' at x 525, 750 and 975, but labels only 0, 250 and 500.
            For i = kanten To kaisu Step kaikyu
                If i Mod 10 = 0 Then
                    haba = Int(300 + Int(900 * ((i - kanten) / (kaisu - kanten))) - Len(Format$(i, "")) * 0.5 * 30)
                    sw.WriteLine("K " & Format$(haba, "0000") & _
                    " 0250 0060 0060 00 1")
                    sw.WriteLine(Format$(i, ""))
                End If
            Next i
            ' Caption x positions are fixed (500, 1500, 2400 and 3450 across the panels) rather
            ' than derived from the axis range.
            haba = 500


            sw.WriteLine("K " & Format$(haba, "0000") & " 0150 0080 0080 00 1")
            sw.WriteLine("絶対加速度(gal)")
            ' Joins consecutive layers with solid segments in colour 0xFF0000. x comes from
            ' ksokudo and y from the soeplv elevation on the shared axis; the axis limits
            ' themselves come from dsou().hl.
            For i = 0 To dsou_cnt - 2
                spanj1 = Int(300 + Int(900 * ((ksokudo(i) - kanten) / (kaisu - kanten))))
                spanj2 = Int(300 + Int(900 * ((ksokudo(i + 1) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - soeplv(i)) / (span1 - span2))))
                spanj2b = Int(300 + Int(3000 * ((span1 - soeplv(i + 1)) / (span1 - span2))))
                sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
            Next i

            ' Marks each point with a "D" record followed by five vertices, each 25 units from the
            ' point, at angles PAI, 1.5·PAI, 2·PAI, 0.5·PAI and PAI again. The fifth vertex
            ' repeats the first, closing a four-vertex outline; x offsets use Sin and y offsets
            ' use Cos.
            For i = 0 To dsou_cnt - 1
                sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                spanj1 = Int(300 + Int(900 * ((ksokudo(i) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - soeplv(i)) / (span1 - span2))))

                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 2))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 2))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 0.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 0.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
            Next i
            ' Displacement axis maximum: the largest sheni, rounded to the next multiple of 5
            ' strictly above it. For example, 12.3 gives Int(3.46)*10*0.5 = 15, and 15 gives 20.
            kaisu = 0
            kanten = 0
            For i = 0 To dsou_cnt - 1
                If kaisu < sheni(i) Then kaisu = sheni(i)
            Next i
            kaisu = (Int((kaisu * 2 + 10) * 0.1)) * 10 * 0.5
            ' Step table for the displacement axis; unlike the acceleration axis, every tick gets
            ' a label here. For example, a range of 15 with step 5 draws grid lines at x 1600 and
            ' 1900 and labels 0, 5, 10 and 15.
            If kaisu <= 5 Then
                kaikyu = 1
            ElseIf kaisu <= 10 Then
                kaikyu = 2
            ElseIf kaisu <= 20 Then
                kaikyu = 5
            ElseIf kaisu <= 40 Then
                kaikyu = 10
            Else
                ' Half the range goes into the Integer kaikyu with rounding: a range of 45 gives
                ' 22.5, which VB's round-half-to-even conversion turns into 22, so the labels read
                ' 0, 22 and 44.
                kaikyu = kaisu * 0.5
            End If
            For i = kanten + kaikyu To kaisu - kaikyu Step kaikyu
                ' Same mapping as the acceleration panel, shifted to the frame that starts at x
                ' 1300.
                haba = Int(1300 + Int(900 * ((i - kanten) / (kaisu - kanten))))
                sw.WriteLine("L " & Format$(haba, "0000") & " 0300 " & Format$(haba, "0000") & " 3300 1 1")
            Next i
            For i = kanten To kaisu Step kaikyu
                haba = Int(1300 + Int(900 * ((i - kanten) / (kaisu - kanten))) - Len(Format$(i, "")) * 0.5 * 30)
                sw.WriteLine("K " & Format$(haba, "0000") & _
                " 0250 0060 0060 00 1")
                sw.WriteLine(Format$(i, ""))
            Next i
            haba = 1500
            sw.WriteLine("K " & Format$(haba, "0000") & " 0150 0080 0080 00 1")
            sw.WriteLine("相対変位(cm)")

            ' Displacement profile and markers follow the acceleration pattern with x offset to
            ' 1300; y still uses soeplv.
            For i = 0 To dsou_cnt - 2
                spanj1 = Int(1300 + Int(900 * ((sheni(i) - kanten) / (kaisu - kanten))))
                spanj2 = Int(1300 + Int(900 * ((sheni(i + 1) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - soeplv(i)) / (span1 - span2))))
                spanj2b = Int(300 + Int(3000 * ((span1 - soeplv(i + 1)) / (span1 - span2))))
                sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
            Next i
            For i = 0 To dsou_cnt - 1
                sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                spanj1 = Int(1300 + Int(900 * ((sheni(i) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - soeplv(i)) / (span1 - span2))))

                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 2))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 2))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 0.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 0.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
            Next i
            ' The shear stress maximum is taken over indices 0 to dsou_cnt-2 only, matching the
            ' table. It is rounded to the next multiple of 10 strictly above, so 37 gives
            ' Int(4.7)*10 = 40.
            kaisu = 0
            kanten = 0
            For i = 0 To dsou_cnt - 2
                If kaisu < sendan(i) Then kaisu = sendan(i)
            Next i
            kaisu = Int((kaisu + 10) * 0.1) * 10
            ' Ranges of 50 and 70 use steps of 10 and 35, so a range of 70 has a single interior
            ' grid line at 35.
            If kaisu <= 20 Then
                kaikyu = 5
            ElseIf kaisu <= 40 Then
                kaikyu = 10
            ElseIf kaisu <= 50 Then
                kaikyu = 10
            ElseIf kaisu <= 60 Then
                kaikyu = 20
            ElseIf kaisu <= 70 Then
                kaikyu = 35
            ElseIf kaisu <= 80 Then
                kaikyu = 20
            Else
                kaikyu = kaisu * 0.5
            End If
            For i = kanten + kaikyu To kaisu - kaikyu Step kaikyu
                haba = Int(2300 + Int(900 * ((i - kanten) / (kaisu - kanten))))
                sw.WriteLine("L " & Format$(haba, "0000") & " 0300 " & Format$(haba, "0000") & " 3300 1 1")
            Next i
            For i = kanten To kaisu Step kaikyu
                haba = Int(2300 + Int(900 * ((i - kanten) / (kaisu - kanten))) - Len(Format$(i, "")) * 0.5 * 30)
                sw.WriteLine("K " & Format$(haba, "0000") & _
                " 0250 0060 0060 00 1")
                sw.WriteLine(Format$(i, ""))
            Next i
            haba = 2400
            sw.WriteLine("K " & Format$(haba, "0000") & " 0150 0080 0080 00 1")
            sw.WriteLine("せん断応力(kN/㎡)")
            ' The stress line stops one index before its markers: segments join each index from 0
            ' to dsou_cnt-3 to the next one, so the last segment ends at dsou_cnt-2, which is the
            ' last stress value.
            For i = 0 To dsou_cnt - 3
                spanj1 = Int(2300 + Int(900 * ((sendan(i) - kanten) / (kaisu - kanten))))
                spanj2 = Int(2300 + Int(900 * ((sendan(i + 1) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - soeplv(i)) / (span1 - span2))))
                spanj2b = Int(300 + Int(3000 * ((span1 - soeplv(i + 1)) / (span1 - span2))))
                sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
            Next i
            ' Markers cover indices 0 to dsou_cnt-2, the same range used for the maximum.
            For i = 0 To dsou_cnt - 2
                sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                spanj1 = Int(2300 + Int(900 * ((sendan(i) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - soeplv(i)) / (span1 - span2))))

                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 2))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 2))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 0.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 0.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
            Next i
            ' The strain panel is logarithmic over haba = 4 decades of 225 units each; a log value
            ' L maps to x = 3300 + Int(900*L/4).
            haba = 4
            kanten = 0
            kaikyu = 1

            ' Full-height grid lines at decades 1 to 4, that is, x 3525, 3750, 3975 and 4200, the
            ' last of which lies on the right frame.
            For i = 1 To 4
                spanj1 = Int(3300 + Int(900 * ((i - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(spanj1, "0000") & " 0300 " & Format$(spanj1, "0000") & " 3300 1 1")
            Next i

            ' Short minor ticks, from y 300 to 330, at Marume.Log10 of 2..9, 20..90, 200..900 and
            ' 2000..9000; since i*0.001*1000 equals i, the four loops differ only in their
            ' multiplier.
            For i = 2 To 9
                spanlg = i * 0.001 * 1000
                spanlg = Marume.Log10(spanlg)
                j = Int(3300 + Int(900 * ((spanlg - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(j, "0000") & " 0300 " & Format$(j, "0000") & " 0330 0 1")
            Next i
            For i = 2 To 9
                spanlg = i * 0.01 * 1000
                spanlg = Marume.Log10(spanlg)
                j = Int(3300 + Int(900 * ((spanlg - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(j, "0000") & " 0300 " & Format$(j, "0000") & " 0330 0 1")
            Next i
            For i = 2 To 9
                spanlg = i * 0.1 * 1000
                spanlg = Marume.Log10(spanlg)
                j = Int(3300 + Int(900 * ((spanlg - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(j, "0000") & " 0300 " & Format$(j, "0000") & " 0330 0 1")
            Next i
            For i = 2 To 9
                spanlg = i * 1 * 1000
                spanlg = Marume.Log10(spanlg)
                j = Int(3300 + Int(900 * ((spanlg - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(j, "0000") & " 0300 " & Format$(j, "0000") & " 0330 0 1")
            Next i
            ' The decade labels 0.001, 0.01, 0.1, 1 and 10 sit at log positions 0 to 4, so the
            ' scale expects Marume.Log10(hizumi*1000) to be 0 at 0.001 and 4 at 10. The first
            ' label's position starts from 3340 instead of 3300, which moves it 40 units right of
            ' the centring used for the others.
            j = Int(3340 + Int(900 * ((0 - kanten) / (haba - kanten))) - Len(Format$(0.001, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(0.001, ""))
            j = Int(3300 + Int(900 * ((1 - kanten) / (haba - kanten))) - Len(Format$(0.01, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(0.01, ""))
            j = Int(3300 + Int(900 * ((2 - kanten) / (haba - kanten))) - Len(Format$(0.1, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(0.1, ""))
            j = Int(3300 + Int(900 * ((3 - kanten) / (haba - kanten))) - Len(Format$(1, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(1, ""))
            j = Int(3300 + Int(900 * ((4 - kanten) / (haba - kanten))) - Len(Format$(10, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(10, ""))


            ' Caption for the strain panel, at a fixed x like the other panel captions.
            spanj1 = 3450
            sw.WriteLine("K " & Format$(spanj1, "0000") & " 0150 0080 0080 00 1")
            sw.WriteLine("せん断ひずみ(%)")
            Dim dta1, dta1b As Double
            ' Strain segments are drawn only inside the panel. If both ends lie within x
            ' 3300..4200 the full segment is drawn, if one end lies outside the segment is cut at
            ' the crossed edge, and if both lie outside nothing is drawn.
            For i = 0 To dsou_cnt - 3

                ' hizumi is scaled by 1000 before Marume.Log10, so its positions line up with the
                ' decade labels written above.
                dta1 = Marume.Log10(hizumi(i) * 1000)
                dta1b = Marume.Log10(hizumi(i + 1) * 1000)
                spanj1 = Int(3300 + Int(900 * ((dta1 - kanten) / (haba - kanten))))
                spanj2 = Int(3300 + Int(900 * ((dta1b - kanten) / (haba - kanten))))

                spanjk = Int(300 + Int(3000 * ((span1 - soeplv(i)) / (span1 - span2))))
                spanj2b = Int(300 + Int(3000 * ((span1 - soeplv(i + 1)) / (span1 - span2))))
                If (spanj1 <= 4200 And spanj1 >= 3300 And spanj2 <= 4200 And spanj2 >= 3300) Then
                    sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                    " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
                End If
                ' funCal_ktn receives the segment and a vertical line at x 3300 or 4200, running
                ' from y 0 to 9999 and chosen by the side on which the outside end lies. It
                ' returns the crossing in 額x and 額y, which replaces the outside end point.
                If (spanj1 <= 4200 And spanj1 >= 3300 And (spanj2 > 4200 Or spanj2 < 3300)) Then
                    If spanj2 < 3300 Then
                        Call funCal_ktn(spanj1 * 1, spanjk * 1, spanj2 * 1, spanj2b * 1, 3300, 0, 3300, 9999, 額x, 額y)
                    Else
                        Call funCal_ktn(spanj1 * 1, spanjk * 1, spanj2 * 1, spanj2b * 1, 4200, 0, 4200, 9999, 額x, 額y)
                    End If
                    sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                    " " & Format$(額x, "0000") & " " & Format$(額y, "0000") & " 0 1 0xFF0000")
                End If
                ' Mirror case: the start point lies outside and the end point inside, so the
                ' crossing becomes the start of the drawn segment.
                If (spanj2 <= 4200 And spanj2 >= 3300 And (spanj1 > 4200 Or spanj1 < 3300)) Then
                    If spanj1 < 3300 Then
                        Call funCal_ktn(spanj1 * 1, spanjk * 1, spanj2 * 1, spanj2b * 1, 3300, 0, 3300, 9999, 額x, 額y)
                    Else
                        Call funCal_ktn(spanj1 * 1, spanjk * 1, spanj2 * 1, spanj2b * 1, 4200, 0, 4200, 9999, 額x, 額y)
                    End If
                    sw.WriteLine("L " & Format$(額x, "0000") & " " & Format$(額y, "0000") & _
                    " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
                End If
            Next i

            ' A marker is drawn only when hizumi lies inside about 0.001 to 10, the labelled
            ' range, with a small tolerance at each end; points outside that range get no marker.
            For i = 0 To dsou_cnt - 2
                If hizumi(i) < 10.001 And hizumi(i) > (0.0009) Then
                    dta1 = Marume.Log10(hizumi(i) * 1000)
                    ' The marker colour switches to 0x0000FF only when hizumi is 1.001 or more,
                    ' dinf.keisan is not 1 and the saved application setting Hz_PdfFlag under
                    ' "Settings" reads 1. GetSetting falls back to 0 when that setting is absent.
                    If hizumi(i) < 1.001 Or dinf.keisan = 1 Then
                        sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                    ElseIf 1 = GetSetting(ThisApp, "Settings", "Hz_PdfFlag", 0) Then
                        sw.WriteLine("D 05 0 2 0x000000 1 0x0000FF 1")
                    Else
                        sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                    End If
                    ' Same log-scale and elevation mapping as the strain segments above, so each
                    ' marker sits on the line's vertices.
                    spanj1 = Int(3300 + Int(900 * ((dta1 - kanten) / (haba - kanten))))
                    spanjk = Int(300 + Int(3000 * ((span1 - soeplv(i)) / (span1 - span2))))

                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1.5))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1.5))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 2))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 2))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 0.5))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 0.5))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                End If
            Next i

            ' Closes the non-FLIP drawing; execution then continues to Exit Sub.
            sw.Close()
        Else
            ' FLIP drawing: same layout and scaling as above, using dsou_F and dcnt_F for the
            ' elevation range, mslv_F for point elevations and the _F arrays for values.
            sw = My.Computer.FileSystem.OpenTextFileWriter("CALSTR_F.PZK", False, System.Text.Encoding.GetEncoding("shift_jis"))
            sw.WriteLine("CALSTR_F.PZK")
            sw.WriteLine("46,34")
            sw.WriteLine("L 0300 0300 0300 3300 0 3")
            sw.WriteLine("L 1200 0300 1200 3300 0 3")
            sw.WriteLine("L 0300 0300 1200 0300 0 3")
            sw.WriteLine("L 0300 3300 1200 3300 0 3")
            sw.WriteLine("L 1300 0300 1300 3300 0 3")
            sw.WriteLine("L 2200 0300 2200 3300 0 3")
            sw.WriteLine("L 1300 0300 2200 0300 0 3")
            sw.WriteLine("L 1300 3300 2200 3300 0 3")
            sw.WriteLine("L 2300 0300 2300 3300 0 3")
            sw.WriteLine("L 3200 0300 3200 3300 0 3")
            sw.WriteLine("L 2300 0300 3200 0300 0 3")
            sw.WriteLine("L 2300 3300 3200 3300 0 3")
            sw.WriteLine("L 3300 0300 3300 3300 0 3")
            sw.WriteLine("L 4200 0300 4200 3300 0 3")
            sw.WriteLine("L 3300 0300 4200 0300 0 3")
            sw.WriteLine("L 3300 3300 4200 3300 0 3")
            ' With no FLIP layers, the file is closed holding only the empty frames, because the
            ' dsou_F(dcnt_F.ds - 1) read below needs at least one layer.
            If dcnt_F.ds <= 0 Then
                sw.Close()
                Exit Sub
            End If
            ' Same ceiling-to-5 rounding of the top and bottom elevations as the non-FLIP branch,
            ' so a top of 12.3 gives 15 and a bottom of -23.4 gives -25.
            span1 = Int((dsou_F(0).hl * 2 + 9.999) * 0.1) * 10 * 0.5
            span2 = Int((System.Math.Abs(dsou_F(dcnt_F.ds - 1).hl) * 2 + 9.999) * 0.1) * 10 * 0.5  '20130131

            If dsou_F(dcnt_F.ds - 1).hl <= 0 Then
                span2 = span2 * -1
            Else
                span2 = span2 - 5
            End If

            If span1 = span2 Then
                span2 = span2 - 5
            End If


            For i = span2 + 5 To span1 - 1 Step 5
                spanj1 = Int(300 + Int(3000 * ((span1 - i) / (span1 - span2))))
                sw.WriteLine("L 0300 " & Format$(spanj1, "0000") & " 1200 " & Format$(spanj1, "0000") & " 1 1")
                sw.WriteLine("L 1300 " & Format$(spanj1, "0000") & " 2200 " & Format$(spanj1, "0000") & " 1 1")
                sw.WriteLine("L 2300 " & Format$(spanj1, "0000") & " 3200 " & Format$(spanj1, "0000") & " 1 1")
                sw.WriteLine("L 3300 " & Format$(spanj1, "0000") & " 4200 " & Format$(spanj1, "0000") & " 1 1")
            Next i
            For i = span1 To span2 Step -5
                spanj1 = Int(300 + Int(3000 * ((span1 - i) / (span1 - span2))) + 30)
                sw.WriteLine("K 0160 " & Format$(spanj1, "0000") & " 0060 0060 00 1")
                sw.WriteLine(Space(4 - Len(Format$(i, ""))) & Format$(i, ""))
            Next i

            spanj1 = 2000
            sw.WriteLine("K 0100 " & Format$(spanj1, "0000") & " 0080 0080 90 1")
            sw.WriteLine("標高 (m)")

            ' Acceleration axis from ksokudo_F, rounded and stepped by the same table as the
            ' non-FLIP panel, including D_DTS for ranges of 300 and 400.
            kaisu = 0
            kanten = 0
            For i = 0 To dsou_cnt_F - 1
                If kaisu < ksokudo_F(i) Then kaisu = ksokudo_F(i)
            Next i
            kaisu = (Int((kaisu + 100) * 0.01)) * 100

            If kaisu <= 100 Then
                kaikyu = 25
            ElseIf kaisu <= 200 Then
                kaikyu = 50
            ElseIf kaisu <= 400 Then
                kaikyu = D_DTS   '20130131
            ElseIf kaisu <= 500 Then
                kaikyu = 125
            ElseIf kaisu <= 600 Then
                kaikyu = 200
            ElseIf kaisu <= 700 Then
                kaikyu = 175
            ElseIf kaisu <= 800 Then
                kaikyu = 200
            Else
                kaikyu = kaisu * 0.5
            End If
            For i = kanten + kaikyu To kaisu - kaikyu Step kaikyu
                haba = Int(300 + Int(900 * ((i - kanten) / (kaisu - kanten))))
                sw.WriteLine("L " & Format$(haba, "0000") & " 0300 " & Format$(haba, "0000") & " 3300 1 1")
            Next i
            For i = kanten To kaisu Step kaikyu
                If i Mod 10 = 0 Then
                    haba = Int(300 + Int(900 * ((i - kanten) / (kaisu - kanten))) - Len(Format$(i, "")) * 0.5 * 30)
                    sw.WriteLine("K " & Format$(haba, "0000") & _
                    " 0250 0060 0060 00 1")
                    sw.WriteLine(Format$(i, ""))
                End If
            Next i
            haba = 500
            sw.WriteLine("K " & Format$(haba, "0000") & " 0150 0080 0080 00 1")
            sw.WriteLine("絶対加速度(gal)")
            ' Point elevations come from mslv_F here instead of soeplv, while the axis limits come
            ' from dsou_F().hl.
            For i = 0 To dsou_cnt_F - 2
                spanj1 = Int(300 + Int(900 * ((ksokudo_F(i) - kanten) / (kaisu - kanten))))
                spanj2 = Int(300 + Int(900 * ((ksokudo_F(i + 1) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - mslv_F(i)) / (span1 - span2))))
                spanj2b = Int(300 + Int(3000 * ((span1 - mslv_F(i + 1)) / (span1 - span2))))
                sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
            Next i

            For i = 0 To dsou_cnt_F - 1
                sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                spanj1 = Int(300 + Int(900 * ((ksokudo_F(i) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - mslv_F(i)) / (span1 - span2))))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 2))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 2))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 0.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 0.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
            Next i
            ' Displacement maximum from sheni_F, with the same next-multiple-of-5 rounding.
            kaisu = 0
            kanten = 0
            For i = 0 To dsou_cnt_F - 1
                If kaisu < sheni_F(i) Then kaisu = sheni_F(i)
            Next i
            kaisu = (Int((kaisu * 2 + 10) * 0.1)) * 10 * 0.5
            If kaisu <= 5 Then
                kaikyu = 1
            ElseIf kaisu <= 10 Then
                kaikyu = 2
            ElseIf kaisu <= 20 Then
                kaikyu = 5
            ElseIf kaisu <= 40 Then
                kaikyu = 10
            Else
                kaikyu = kaisu * 0.5
            End If
            For i = kanten + kaikyu To kaisu - kaikyu Step kaikyu
                haba = Int(1300 + Int(900 * ((i - kanten) / (kaisu - kanten))))
                sw.WriteLine("L " & Format$(haba, "0000") & " 0300 " & Format$(haba, "0000") & " 3300 1 1")
            Next i
            For i = kanten To kaisu Step kaikyu
                haba = Int(1300 + Int(900 * ((i - kanten) / (kaisu - kanten))) - Len(Format$(i, "")) * 0.5 * 30)
                sw.WriteLine("K " & Format$(haba, "0000") & _
                " 0250 0060 0060 00 1")
                sw.WriteLine(Format$(i, ""))
            Next i
            haba = 1500
            sw.WriteLine("K " & Format$(haba, "0000") & " 0150 0080 0080 00 1")
            sw.WriteLine("相対変位(cm)")

            For i = 0 To dsou_cnt_F - 2
                spanj1 = Int(1300 + Int(900 * ((sheni_F(i) - kanten) / (kaisu - kanten))))
                spanj2 = Int(1300 + Int(900 * ((sheni_F(i + 1) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - mslv_F(i)) / (span1 - span2))))

                spanj2b = Int(300 + Int(3000 * ((span1 - mslv_F(i + 1)) / (span1 - span2))))
                sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
            Next i
            For i = 0 To dsou_cnt_F - 1
                sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                spanj1 = Int(1300 + Int(900 * ((sheni_F(i) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - mslv_F(i)) / (span1 - span2))))

                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 2))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 2))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 0.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 0.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
            Next i
            ' Shear stress maximum from sendan_F over indices 0 to dsou_cnt_F-2, as in the FLIP
            ' table.
            kaisu = 0
            kanten = 0
            For i = 0 To dsou_cnt_F - 2
                If kaisu < sendan_F(i) Then kaisu = sendan_F(i)
            Next i
            kaisu = Int((kaisu + 10) * 0.1) * 10
            If kaisu <= 20 Then
                kaikyu = 5
            ElseIf kaisu <= 40 Then
                kaikyu = 10
            ElseIf kaisu <= 50 Then
                kaikyu = 10
            ElseIf kaisu <= 60 Then
                kaikyu = 20
            ElseIf kaisu <= 70 Then
                kaikyu = 35
            ElseIf kaisu <= 80 Then
                kaikyu = 20
            Else
                kaikyu = kaisu * 0.5
            End If
            For i = kanten + kaikyu To kaisu - kaikyu Step kaikyu
                haba = Int(2300 + Int(900 * ((i - kanten) / (kaisu - kanten))))
                sw.WriteLine("L " & Format$(haba, "0000") & " 0300 " & Format$(haba, "0000") & " 3300 1 1")
            Next i
            For i = kanten To kaisu Step kaikyu
                haba = Int(2300 + Int(900 * ((i - kanten) / (kaisu - kanten))) - Len(Format$(i, "")) * 0.5 * 30)
                sw.WriteLine("K " & Format$(haba, "0000") & _
                " 0250 0060 0060 00 1")
                sw.WriteLine(Format$(i, ""))
            Next i
            haba = 2400
            sw.WriteLine("K " & Format$(haba, "0000") & " 0150 0080 0080 00 1")
            sw.WriteLine("せん断応力(kN/㎡)")
            ' The stress line ends at index dsou_cnt_F-2, while its markers cover indices 0 to
            ' dsou_cnt_F-2.
            For i = 0 To dsou_cnt_F - 3
                spanj1 = Int(2300 + Int(900 * ((sendan_F(i) - kanten) / (kaisu - kanten))))
                spanj2 = Int(2300 + Int(900 * ((sendan_F(i + 1) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - mslv_F(i)) / (span1 - span2))))
                spanj2b = Int(300 + Int(3000 * ((span1 - mslv_F(i + 1)) / (span1 - span2))))
                sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
            Next i
            For i = 0 To dsou_cnt_F - 2
                sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                spanj1 = Int(2300 + Int(900 * ((sendan_F(i) - kanten) / (kaisu - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - mslv_F(i)) / (span1 - span2))))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 2))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 2))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 0.5))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 0.5))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1))
                spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1))
                sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
            Next i
            ' Same four-decade log scale, minor ticks and decade labels as the non-FLIP strain
            ' panel.
            haba = 4
            kanten = 0
            kaikyu = 1

            For i = 1 To 4
                spanj1 = Int(3300 + Int(900 * ((i - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(spanj1, "0000") & " 0300 " & Format$(spanj1, "0000") & " 3300 1 1")

            Next i

            For i = 2 To 9

                spanlg = i * 0.001 * 1000
                spanlg = Marume.Log10(spanlg)

                j = Int(3300 + Int(900 * ((spanlg - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(j, "0000") & " 0300 " & Format$(j, "0000") & " 0330 0 1")


            Next i
            For i = 2 To 9
                spanlg = i * 0.01 * 1000
                spanlg = Marume.Log10(spanlg)
                j = Int(3300 + Int(900 * ((spanlg - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(j, "0000") & " 0300 " & Format$(j, "0000") & " 0330 0 1")

            Next i

            For i = 2 To 9
                spanlg = i * 0.1 * 1000
                spanlg = Marume.Log10(spanlg)
                j = Int(3300 + Int(900 * ((spanlg - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(j, "0000") & " 0300 " & Format$(j, "0000") & " 0330 0 1")

            Next i
            For i = 2 To 9
                spanlg = i * 1 * 1000
                spanlg = Marume.Log10(spanlg)
                j = Int(3300 + Int(900 * ((spanlg - kanten) / (haba - kanten))))
                sw.WriteLine("L " & Format$(j, "0000") & " 0300 " & Format$(j, "0000") & " 0330 0 1")

            Next i
            j = Int(3340 + Int(900 * ((0 - kanten) / (haba - kanten))) - Len(Format$(0.001, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(0.001, ""))
            j = Int(3300 + Int(900 * ((1 - kanten) / (haba - kanten))) - Len(Format$(0.01, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(0.01, ""))
            j = Int(3300 + Int(900 * ((2 - kanten) / (haba - kanten))) - Len(Format$(0.1, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(0.1, ""))
            j = Int(3300 + Int(900 * ((3 - kanten) / (haba - kanten))) - Len(Format$(1, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(1, ""))
            j = Int(3300 + Int(900 * ((4 - kanten) / (haba - kanten))) - Len(Format$(10, "")) * 0.5 * 30)

            sw.WriteLine("K " & Format$(j, "0000") & _
            " 0250 0060 0060 00 1")
            sw.WriteLine(Format$(10, ""))

            spanj1 = 3450
            sw.WriteLine("K " & Format$(spanj1, "0000") & " 0150 0080 0080 00 1")
            sw.WriteLine("せん断ひずみ(%)")
            Dim dta2, dta2b As Double
            ' Same three-way clipping against x 3300 and 4200 as the non-FLIP strain segments.
            For i = 0 To dsou_cnt_F - 3
                dta2 = Marume.Log10(hizumi_F(i) * 1000)
                dta2b = Marume.Log10(hizumi_F(i + 1) * 1000)
                spanj1 = Int(3300 + Int(900 * ((dta2 - kanten) / (haba - kanten))))
                spanj2 = Int(3300 + Int(900 * ((dta2b - kanten) / (haba - kanten))))
                spanjk = Int(300 + Int(3000 * ((span1 - mslv_F(i)) / (span1 - span2))))
                spanj2b = Int(300 + Int(3000 * ((span1 - mslv_F(i + 1)) / (span1 - span2))))
                If (spanj1 <= 4200 And spanj1 >= 3300 And spanj2 <= 4200 And spanj2 >= 3300) Then
                    sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                    " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
                End If
                If (spanj1 <= 4200 And spanj1 >= 3300 And (spanj2 > 4200 Or spanj2 < 3300)) Then
                    If spanj2 < 3300 Then
                        Call funCal_ktn(spanj1 * 1, spanjk * 1, spanj2 * 1, spanj2b * 1, 3300, 0, 3300, 9999, 額x, 額y)
                    Else
                        Call funCal_ktn(spanj1 * 1, spanjk * 1, spanj2 * 1, spanj2b * 1, 4200, 0, 4200, 9999, 額x, 額y)
                    End If
                    sw.WriteLine("L " & Format$(spanj1, "0000") & " " & Format$(spanjk, "0000") & _
                    " " & Format$(額x, "0000") & " " & Format$(額y, "0000") & " 0 1 0xFF0000")
                End If
                If (spanj2 <= 4200 And spanj2 >= 3300 And (spanj1 > 4200 Or spanj1 < 3300)) Then
                    If spanj1 < 3300 Then
                        Call funCal_ktn(spanj1 * 1, spanjk * 1, spanj2 * 1, spanj2b * 1, 3300, 0, 3300, 9999, 額x, 額y)
                    Else
                        Call funCal_ktn(spanj1 * 1, spanjk * 1, spanj2 * 1, spanj2b * 1, 4200, 0, 4200, 9999, 額x, 額y)
                    End If
                    sw.WriteLine("L " & Format$(額x, "0000") & " " & Format$(額y, "0000") & _
                    " " & Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000") & " 0 1 0xFF0000")
                End If

            Next i

            ' FLIP strain markers use the same 0.001..10 window but always colour 0xFF0000;
            ' neither the Hz_PdfFlag setting nor dinf.keisan applies here.
            For i = 0 To dsou_cnt_F - 2
                If hizumi_F(i) < 10.001 And hizumi_F(i) > (0.0009) Then
                    dta2 = Marume.Log10(hizumi_F(i) * 1000)
                    sw.WriteLine("D 05 0 2 0x000000 1 0xFF0000 1")
                    spanj1 = Int(3300 + Int(900 * ((dta2 - kanten) / (haba - kanten))))
                    spanjk = Int(300 + Int(3000 * ((span1 - mslv_F(i)) / (span1 - span2))))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1.5))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1.5))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 2))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 2))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 0.5))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 0.5))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                    spanj2 = Int(spanj1 + 25 * System.Math.Sin(PAI * 1))
                    spanj2b = Int(spanjk + 25 * System.Math.Cos(PAI * 1))
                    sw.WriteLine(Format$(spanj2, "0000") & " " & Format$(spanj2b, "0000"))
                End If
            Next i

            sw.Close()
        End If
        ' Keeps normal completion from running into the error handler below.
        Exit Sub

' Reached on any runtime error after the handler was set, including failures opening either file
' or reading the arrays; the same fixed message is shown whichever step failed.
err2:
        MsgBox("地表面加速度波形の帳票作成に失敗しました。", vbExclamation, "帳票エラー")
        ' sw is still Nothing if the first open failed; otherwise it is closed so that the file
        ' handle is released.
        If Not sw Is Nothing Then
            sw.Close()
        End If
    End Sub


End Module
