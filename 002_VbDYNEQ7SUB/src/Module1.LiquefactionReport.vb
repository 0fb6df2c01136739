' Writes the liquefaction assessment report files into DYN_PATH. The first is a Shift_JIS script
' (JES00030.PDT, or JES00F30.PDT when Form1.FLIP_SW is set) of template references and numbered
' field lines. The others are one small PZK per row for the shear stress history bitmaps, a chart
' PZK plotting equivalent N against equivalent acceleration, and a PZK drawing of the soil column
' table. All of them read shared state that must already be filled: deki holds per-depth results,
' dsou holds layer boundaries, and dcnt, dinf and detc hold counts and settings. FLIP_SW picks
' file names and titles. The response-acceleration flag (h_eki, or h_eki_F under FLIP) adds the
' waveform-corrected table, the shear stress pages and a second set of chart markers. Files are
' opened, written and closed one after another through a single writer.
Partial Module Module1
    '-----------------------------------------------------------------------
    '　液状化判定PFMデータの編集(EJSW=1の時)
    '-----------------------------------------------------------------------
    Public Sub ekijyou_prn()

        Dim i As Integer
        Dim j As Integer
        Dim cFILE As String
        ' Single writer reused for every output file in turn; each file is closed before the
        ' variable is reassigned, and the handler at L0 closes whichever writer it last held.
        Dim pw As IO.StreamWriter
        ' Elevation of the top boundary, dsou(0).hl, used as the zero of the depth axis in the
        ' soil column drawing.
        Dim k1 As Double
        ' Unclamped post-correction acceleration: y is capped at 605 for plotting, but label
        ' placement compares the real value with t_acc.
        Dim y2 As Double

        ' All file names below are relative, so the drive and folder are both switched to DYN_PATH
        ' first; these calls run before the error handler is set, so a failure here reaches the
        ' caller.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)                 '--- プロジェクト格納フォルダに移動

        ' With no computed rows nothing is written and files from an earlier run stay as they
        ' were; later code also indexes deki(dcnt.cal_ns - 1), which needs at least one row.
        If dcnt.cal_ns < 1 Then Exit Sub    '--- 表示データ無し

        ' Any runtime error from here on jumps to L0, which shows a message and closes the current
        ' writer; files not yet reached are then not produced.
        On Error GoTo L0        '--- エラー時にジャンプ

        '------ 2007.03.07 液状化判定追加
        dinf.eki_prn = GetSetting(ThisApp, "Settings", "Eki_PdfFlag", 0)

   '------ 液状化判定の帳票データ編集(PFM形式)
   If Form1.FLIP_SW = False Then
        ' The False argument overwrites any existing file, and Shift_JIS is used for every file
        ' this routine writes; the first line is the report title.
        pw = My.Computer.FileSystem.OpenTextFileWriter("JES00030.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
        pw.WriteLine("液状化判定")
   Else
        ' The FLIP run uses its own file name and title, so both reports can sit in the same
        ' folder.
        pw = My.Computer.FileSystem.OpenTextFileWriter("JES00F30.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
        pw.WriteLine("(FLIP解析) 液状化判定")
   End If

    '解析年月日等
    cFILE = moji(4, Format(dinf.dt(0), ""))
    ' Three date parts and three time parts are each passed through moji with width 4 and appended
    ' in order, then eight blanks and dinf.df, forming the script's second line.
    cFILE = cFILE & moji(4, Format(dinf.dt(1), ""))
    cFILE = cFILE & moji(4, Format(dinf.dt(2), ""))
    cFILE = cFILE & moji(4, Format(dinf.tm(0), ""))
    cFILE = cFILE & moji(4, Format(dinf.tm(1), ""))
    cFILE = cFILE & moji(4, Format(dinf.tm(2), ""))
    cFILE = cFILE & Space(8) & dinf.df
    pw.WriteLine(cFILE)

    '解説書
    pw.WriteLine("$M0 液状化の予測･判定")           '### --- 見出し
    ' Lines opening with a $ code carry a heading or a template name, and the two-digit lines that
    ' follow them fill numbered fields of the template named just before.
    pw.WriteLine("$0  V2_GYO01.PFM")
    pw.WriteLine("$M1 等価N値の算出と補正")
    pw.WriteLine("$0  V2_GYO01.PFM")

　　' Ver.4.2で追加 上載圧の加算
    If Math.Abs(detc.hosei_jatu) > 0.0001 Then
      ' This paragraph appears only when detc.hosei_jatu differs from zero by more than 0.0001, so
      ' tiny residues count as no addition.
      pw.WriteLine("$0  V2_GYO01.PFM")
      pw.WriteLine("00  等価Ｎ値を算定する有効上載圧に" & Format(detc.hosei_jatu, "0.000") & "(kN/m$U2$Z)を加算します。")
    End If

    ' EKIJYO00 is set as the table header and inserted once; each row then inserts EKIJYO01 and
    ' fills its fields.
    pw.WriteLine("$H  EKIJYO00.PFM")
    pw.WriteLine("$0  EKIJYO00.PFM")
    ' Equivalent N value table, one block per computed depth.
    For i = 0 To dcnt.cal_ns - 1
      ' Stops at the first row whose depth reaches the full height between the top and bottom
      ' boundaries. With dsou(0).hl = 10 and the last hl = -5 the span is 15, so a row at snd =
      ' 15.0 gives 0 < 0.0001 and ends the loop, and no later row is listed. The same test recurs
      ' in the per-row loops below, except for the shear stress pages and the soil column table.
      If 0.0001 > dsou(0).hl - deki(i).snd - dsou(dcnt.ds - 1).hl Then Exit For
      pw.WriteLine("$0  EKIJYO01.PFM")
      ' Row numbers are 1-based everywhere in the output (i + 1).
      pw.WriteLine("00  " & Format(i + 1, "0"))
      pw.WriteLine("01  " & Format(deki(i).snd, "0.000"))
      pw.WriteLine("02  " & Format(deki(i).nti, "0.0"))
      pw.WriteLine("03  " & Format(deki(i).jatu, "0.000"))
      pw.WriteLine("05  " & Format(deki(i).sg, "0.000"))
      pw.WriteLine("06  " & Format(deki(i).ip, "0.000"))
      ' hosei decides what field 08 shows and the label in field 10. A value of 3 gives h_nti2
      ' with "-" in place of t_nti, and 4 gives h_nti3. Any other value gives h_nti0.
      If deki(i).hosei = 3 Then
        pw.WriteLine("04  -")
        pw.WriteLine("07  " & Format(deki(i).hosei_ks, "0.000"))
        pw.WriteLine("08  " & Format(deki(i).h_nti2, "0.000"))
        pw.WriteLine("10  加算補正")
      ElseIf deki(i).hosei = 4 Then
        pw.WriteLine("04  " & Format(deki(i).t_nti, "0.000"))
        pw.WriteLine("07  " & Format(deki(i).hosei_ks, "0.000"))
        pw.WriteLine("08  " & Format(deki(i).h_nti3, "0.000"))
        pw.WriteLine("10  再補正")
      Else
        pw.WriteLine("04  " & Format(deki(i).t_nti, "0.000"))
        pw.WriteLine("07  " & Format(deki(i).hosei_ks, "0.000"))
        pw.WriteLine("08  " & Format(deki(i).h_nti0, "0.000"))
        pw.WriteLine("10  細粒分補正")
      End If
    Next i
    ' An empty $H line follows every table in this script.
    pw.WriteLine("$H  ")
    pw.WriteLine("$0  EKIJYO05.PFM")

    '(Ver.4.2.3からここに移動　2009.06.12)
    pw.WriteLine("$0  V2_GYO01.PFM")
    pw.WriteLine("$R  6")       '--- 単票出力

'------応答加速度が入力された場合のテンプレート変更
    If (dinf.h_eki = 1 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 1 And Form1.FLIP_SW = True) Then
        ' With response acceleration input the table uses EKIJYO18/EKIJYO19; otherwise it uses
        ' EKIJYO12/EKIJYO13 under a heading that also names the liquefaction prediction.
        pw.WriteLine("$M1 等価加速度の算出")            '### --- 見出し
        pw.WriteLine("$0  V2_GYO01.PFM")
        pw.WriteLine("$H  EKIJYO18.PFM")
        pw.WriteLine("$0  EKIJYO18.PFM")

    Else
        pw.WriteLine("$M1 等価加速度の算出と液状化の予測")
        pw.WriteLine("$0  V2_GYO01.PFM")
        pw.WriteLine("$H  EKIJYO12.PFM")
        pw.WriteLine("$0  EKIJYO12.PFM")
    End If

    ' Set whenever a row is printed as Ⅲ with a parenthesised class. It is not reset before the
    ' waveform-corrected table, so the notes EKIJYO15 and EKIJYO25 appear if either table set it.
    Dim ekimsg1 As Boolean
    ekimsg1 = False
    For i = 0 To dcnt.cal_ns - 1
      ' Same cutoff as the first table, so both tables list the same rows.
      If 0.0001 > dsou(0).hl - deki(i).snd - dsou(dcnt.ds - 1).hl Then Exit For
      ' Same flag test as the section heading above, so each row template matches the header
      ' template already chosen.
      If (dinf.h_eki = 1 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 1 And Form1.FLIP_SW = True) Then
        pw.WriteLine("$0  EKIJYO19.PFM")
      Else
        pw.WriteLine("$0  EKIJYO13.PFM")
      End If
      pw.WriteLine("00  " & Format(i + 1, "0"))
      pw.WriteLine("01  " & Format(deki(i).snd, "0.000"))
      pw.WriteLine("02  " & Format(deki(i).acc, "0.000"))
      pw.WriteLine("03  " & Format(deki(i).sts, "0.000"))
      pw.WriteLine("04  " & Format(deki(i).stm, "0.000"))
      pw.WriteLine("05  " & Format(deki(i).t_acc, "0.000"))
      pw.WriteLine("07  " & Format(deki(i).jatu2, "0.000"))
      ' A negative fl leaves field 08 empty.
      If deki(i).fl < 0 Then
        pw.WriteLine("08  ")
      Else
        pw.WriteLine("08  " & Format(deki(i).fl, "0.000"))
      End If
      ' Non-negative kekka values are classes 0 to 4 and are printed in field 06; -1 and other
      ' negative codes go to the Else branch.
      If deki(i).kekka >= 0 Then
        ' For k_34 = 0, Choose maps kekka 0 to 4 onto "適用範囲外", Ⅰ, Ⅱ, Ⅲ and Ⅳ. A kekka above 4
        ' makes Choose return Nothing, which leaves only the field code on the line.
        If deki(i).k_34 = 0 Then     'Ver.1.4.10
          ' Exception to the mapping: class 0 with h_nti0 above 30 and t_acc below 600 is printed
          ' as Ⅳ. For example, h_nti0 = 32 and t_acc = 450 gives Ⅳ rather than out of range.
          If deki(i).kekka = 0 And deki(i).h_nti0 > 30.0 And deki(i).t_acc < 600.0 Then
            pw.WriteLine("06  Ⅳ")
          Else
            pw.WriteLine("06  " + Choose(deki(i).kekka + 1, "適用範囲外", "Ⅰ", "Ⅱ", "Ⅲ", "Ⅳ"))
          End If
        ElseIf deki(i).kekka = 4 Then
          ' For k_34 other than 0, classes 4 and 3 print as they are. Classes 2 and 1 print as Ⅲ
          ' with the original class in parentheses, and they set ekimsg1 so the note templates are
          ' added.
          pw.WriteLine("06  Ⅳ")
        ElseIf deki(i).kekka = 3 Then
          pw.WriteLine("06  Ⅲ")
        ElseIf deki(i).kekka = 2 Then
          pw.WriteLine("06  Ⅲ(Ⅱ)")
          ekimsg1 = True
        ElseIf deki(i).kekka = 1 Then
          pw.WriteLine("06  Ⅲ(Ⅰ)")
          ekimsg1 = True
        ElseIf deki(i).kekka = 0 Then      'Ver.4.2.2 0≦NEW≦30 and 加速度 < 600
          ' Class 0 here: N above 30 with acceleration below 600 becomes Ⅳ, and a negative h_nti0
          ' with acceleration below 600 becomes "Ⅲ(領域外)" and sets the note flag. Everything else
          ' falls to Choose index 1, "適用範囲外".
          If deki(i).h_nti0 > 30.0 And deki(i).t_acc < 600.0 Then
            pw.WriteLine("06  Ⅳ")
          ElseIf deki(i).h_nti0 < 0.0 And deki(i).t_acc < 600.0 Then
            pw.WriteLine("06  Ⅲ(領域外)")
            ekimsg1 = True
          Else
            pw.WriteLine("06  " + Choose(deki(i).kekka + 1, "適用範囲外", "Ⅰ", "Ⅱ", "Ⅲ", "Ⅳ"))
          End If
        End If
      Else
        ' A code of -1 prints 判定対象外; any other negative code prints the text about the equivalent
        ' N formula being out of range.
        If deki(i).kekka = -1 Then
          pw.WriteLine("06  判定対象外")
        Else
          pw.WriteLine("06  適用外(等価N値算定式)")  'Ver.4.2.2
        End If
      End If
    Next i
    pw.WriteLine("$H  ")
    ' The note template follows the table only when some row was printed as Ⅲ with a parenthesised
    ' class.
    If ekimsg1 = True Then
      pw.WriteLine("$0  EKIJYO15.PFM")
    End If

    ' Waveform-corrected prediction, present only with response acceleration input. Field 07 takes
    ' its class from h_kekka with the same rules as kekka above, comparing h_acc in place of
    ' t_acc.
    If (dinf.h_eki = 1 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 1 And Form1.FLIP_SW = True) Then
      pw.WriteLine("$0  V2_GYO01.PFM")
      pw.WriteLine("$R  6")       '--- 単票出力
      pw.WriteLine("$M1 地震動波形補正による液状化の予測")
      pw.WriteLine("$0  V2_GYO01.PFM")
      pw.WriteLine("$H  EKIJYO16.PFM")
      pw.WriteLine("$0  EKIJYO16.PFM")
      ' Same row cutoff as the earlier tables.
      For i = 0 To dcnt.cal_ns - 1
        If 0.0001 > dsou(0).hl - deki(i).snd - dsou(dcnt.ds - 1).hl Then Exit For
        pw.WriteLine("$0  EKIJYO17.PFM")
        pw.WriteLine("00  " & Format(i + 1, "0"))
        pw.WriteLine("01  " & Format(deki(i).snd, "0.000"))
        pw.WriteLine("02  " & Format(deki(i).dr, "0.000"))
        pw.WriteLine("03  " & Format(deki(i).d1, "0.000"))
        ' nef is printed with one decimal here; the shear stress pages show it as a fraction.
        pw.WriteLine("04  " & Format(deki(i).nef, "0.0"))
        pw.WriteLine("05  " & Format(deki(i).ca, "0.000"))
        pw.WriteLine("06  " & Format(deki(i).h_acc, "0.000"))
        ' Add_20131008 ==========================================================
        If deki(i).hosei = 4 And deki(i).k_34 = 1 Then
          ' Field 08 exists only for rows with hosei 4 and k_34 = 1; other rows have no 08 line at
          ' all.
          pw.WriteLine("08  " & Format(deki(i).h_acc2, "0.000"))
        End If
        ' Add_20131008_End ======================================================
        If deki(i).h_kekka >= 0 Then
          If deki(i).k_34 = 0 Then     'Ver.1.4.10
            If deki(i).h_kekka = 0 And deki(i).h_nti0 > 30.0 And deki(i).h_acc < 600.0 Then
              pw.WriteLine("07  Ⅳ")
            Else
              pw.WriteLine("07  " + Choose(deki(i).h_kekka + 1, "適用範囲外", "Ⅰ", "Ⅱ", "Ⅲ", "Ⅳ"))
            End If
          ElseIf deki(i).h_kekka = 4 Then
            pw.WriteLine("07  Ⅳ")
          ElseIf deki(i).h_kekka = 3 Then
            pw.WriteLine("07  Ⅲ")
          ElseIf deki(i).h_kekka = 2 Then
            pw.WriteLine("07  Ⅲ(Ⅱ)")
            ekimsg1 = True
          ElseIf deki(i).h_kekka = 1 Then
            pw.WriteLine("07  Ⅲ(Ⅰ)")
            ekimsg1 = True
          ElseIf deki(i).h_kekka = 0 Then      'Ver.4.2.2 0≦NEW≦30 and 加速度 < 600
            If deki(i).h_nti0 > 30.0 And deki(i).h_acc < 600.0 Then
              pw.WriteLine("07  Ⅳ")
            ElseIf deki(i).h_nti0 < 0.0 And deki(i).h_acc < 600.0 Then
              pw.WriteLine("07  Ⅲ(領域外)")
              ekimsg1 = True
            Else
              pw.WriteLine("07  " + Choose(deki(i).h_kekka + 1, "適用範囲外", "Ⅰ", "Ⅱ", "Ⅲ", "Ⅳ"))
            End If
          End If
        Else
          If deki(i).h_kekka = -1 Then
            pw.WriteLine("07  判定対象外")
          Else
            pw.WriteLine("07  適用外(式)")    'Ver.4.2.2 2012.10.09
          End If
        End If

      Next i
      pw.WriteLine("$H  ")
      ' ekimsg1 may already be True from the first table, in which case the note appears here as
      ' well.
      If ekimsg1 = True Then
        pw.WriteLine("$0  EKIJYO15.PFM")
      End If
    End If

    '解析判定図（液状化）
    pw.WriteLine("$0  V2_GYO01.PFM")
    ' The chart file named below is built later in this routine; a FLIP run points at EKIJYO2F.PZK
    ' and a standard run at EKIJYO20.PZK.
    pw.WriteLine("$M1 液状化の予測･判定図")             '### --- 見出し
    pw.WriteLine("$1  V2_GYO01.PFM")
    If Form1.FLIP_SW = False Then
        pw.WriteLine("$0                  EKIJYO20.PZK")
    Else
        pw.WriteLine("$0                  EKIJYO2F.PZK")
    End If

    pw.WriteLine("$0  V2_GYO01.PFM")
    pw.WriteLine("$0  EKIJYO20.PFM")
    ' The chart note is added under the same condition as the table notes.
    If ekimsg1 = True Then
      pw.WriteLine("$0  EKIJYO25.PFM")
    End If

    If (dinf.h_eki = 1 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 1 And Form1.FLIP_SW = True) Then
      pw.WriteLine("$1  V2_GYO01.PFM")
      pw.WriteLine("$M1 せん断応力時刻歴")
      pw.WriteLine("$0  V2_GYO01.PFM")
      ' This loop has no depth cutoff: it lists every row with esw = 0. The PZK loop further down
      ' uses the same esw test, so every referenced file gets written.
      For i = 0 To dcnt.cal_ns - 1
        If deki(i).esw = 0 Then
            If Form1.FLIP_SW = False Then
                ' The S or F suffix keeps standard and FLIP files apart; "000" pads the row
                ' number, so row 7 gives STR007S.PZK.
                pw.WriteLine("$0  WAVE_STR.PFM    STR" & Format(i + 1, "000") & "S.PZK")
            Else
                pw.WriteLine("$0  WAVE_STR.PFM    STR" & Format(i + 1, "000") & "F.PZK")
            End If
          pw.WriteLine("00  No." & Format(i + 1, ""))
          pw.WriteLine("01  " & Format(deki(i).snd, "0.000") & "m")
          pw.WriteLine("02  " & Format(deki(i).stm_r, "0.000"))
          ' Field 03 is 0.6 times stm_r, so stm_r = 2.5 prints 1.500.
          pw.WriteLine("03  " & Format(deki(i).stm_r * 0.6, "0.000"))
          ' Writes nef as a fraction: nef = 3.5 gives "=7/2=3.5". Format "0" rounds the doubled
          ' value, so nef = 3.3 gives "=7/2=3.3".
          pw.WriteLine("04  =" & Format(deki(i).nef * 2, "0") & "/2=" & Format(deki(i).nef, "0.0"))
          ' h_type 1 is labelled 衝撃型; every other value is labelled 振動型.
          If deki(i).h_type = 1 Then
            pw.WriteLine("06  衝撃型")
          Else
            pw.WriteLine("06  振動型")
          End If
        End If
      Next i
    End If
    ' The script is complete; everything after this writes separate drawing files.
    pw.Close()

    ' 地震動時間波形PZKデータ
    If (dinf.h_eki = 1 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 1 And Form1.FLIP_SW = True) Then
        ' One PZK per esw = 0 row, named exactly as referenced in the script above.
        For i = 0 To dcnt.cal_ns - 1
        If deki(i).esw = 0 Then
            If Form1.FLIP_SW = False Then
                cFILE = "STR" & Format(i + 1, "000") & "S.PZK"
            Else
                cFILE = "STR" & Format(i + 1, "000") & "F.PZK"
            End If
          pw = My.Computer.FileSystem.OpenTextFileWriter(cFILE, False, System.Text.Encoding.GetEncoding("shift_jis"))
          pw.WriteLine(cFILE)
          ' Each PZK here starts with its own name and a "46," line; this one carries 13, while
          ' the soil column file computes its number from depth.
          pw.WriteLine("46,13")
          ' A single B record spanning 0 to 3000 by 0 to 2000 that names the bitmap on the next
          ' line, one per row and suffix.
          pw.WriteLine("B    0    0 3000 2000 1 0")
            If Form1.FLIP_SW = False Then
                pw.WriteLine("せん断応力時刻歴" & Format(i + 1, "000") & "S.BMP")
            Else
                pw.WriteLine("せん断応力時刻歴" & Format(i + 1, "000") & "F.BMP")
            End If
          pw.Close()
        End If
      Next i
    End If

    'テンプレートデータ作成
    If Form1.FLIP_SW = False Then
        ' Chart drawing file, named to match the reference written into the script.
        cFILE = "EKIJYO20.PZK"
    Else
        cFILE = "EKIJYO2F.PZK"
    End If
    pw = My.Computer.FileSystem.OpenTextFileWriter(cFILE, False, System.Text.Encoding.GetEncoding("shift_jis"))
    pw.WriteLine("EKIJYO20.PZK")
    ' The drawing frame runs from 300 to 3300 horizontally and 100 to 3100 vertically; the grid
    ' lines after it are every 500 units.
    pw.WriteLine("46,34")
    ' Frame lines end in "0 3", while grid lines end in "1 1".
    pw.WriteLine("L 0300 0100 3300 0100 0 3")
    pw.WriteLine("L 0300 3100 3300 3100 0 3")
    pw.WriteLine("L 0300 0100 0300 3100 0 3")
    pw.WriteLine("L 3300 0100 3300 3100 0 3")
    pw.WriteLine("L 0300 0600 3300 0600 1 1")
    pw.WriteLine("L 0300 1100 3300 1100 1 1")
    pw.WriteLine("L 0300 1600 3300 1600 1 1")
    pw.WriteLine("L 0300 2100 3300 2100 1 1")
    pw.WriteLine("L 0300 2600 3300 2600 1 1")
    pw.WriteLine("L 0800 0100 0800 3100 1 1")
    pw.WriteLine("L 1300 0100 1300 3100 1 1")
    pw.WriteLine("L 1800 0100 1800 3100 1 1")
    pw.WriteLine("L 2300 0100 2300 3100 1 1")
    pw.WriteLine("L 2800 0100 2800 3100 1 1")
    ' The vertical axis is equivalent N, 30 at the top (Y 100) down to 0 at Y 3100. The horizontal
    ' axis is acceleration, 0 at X 300 up to 600 gal at X 3300. Points use X = acc / 600 * 3000 +
    ' 300 and Y = 3100 - N / 30 * 3000, so acc 300 and N 15 give (1800, 1600).
    pw.WriteLine("K 0100 1700 0100 0100 90 3")
    pw.WriteLine("等 価 Ｎ 値")
    pw.WriteLine("K 1300 3400 0100 0100 00 3")
    pw.WriteLine("等価加速度 (gal)")
    pw.WriteLine("K 0150 0150 0100 0100 00 3")
    pw.WriteLine("30")
    pw.WriteLine("K 0150 0650 0100 0100 00 3")
    pw.WriteLine("25")
    pw.WriteLine("K 0150 1150 0100 0100 00 3")
    pw.WriteLine("20")
    pw.WriteLine("K 0150 1650 0100 0100 00 3")
    pw.WriteLine("15")
    pw.WriteLine("K 0150 2150 0100 0100 00 3")
    pw.WriteLine("10")
    pw.WriteLine("K 0150 2650 0100 0100 00 3")
    pw.WriteLine(" 5")
    pw.WriteLine("K 0150 3150 0100 0100 00 3")
    pw.WriteLine(" 0")
    pw.WriteLine("K 0250 3250 0100 0100 00 3")
    pw.WriteLine("0")
    pw.WriteLine("K 0750 3250 0100 0100 00 3")
    pw.WriteLine("100")
    pw.WriteLine("K 1250 3250 0100 0100 00 3")
    pw.WriteLine("200")
    pw.WriteLine("K 1750 3250 0100 0100 00 3")
    pw.WriteLine("300")
    pw.WriteLine("K 2250 3250 0100 0100 00 3")
    pw.WriteLine("400")
    pw.WriteLine("K 2750 3250 0100 0100 00 3")
    pw.WriteLine("500")
    pw.WriteLine("K 3250 3250 0100 0100 00 3")
    pw.WriteLine("600")
    ' Three polylines from the origin (300, 3100) split the plane into the zones labelled Ⅰ to Ⅳ
    ' below.
    pw.WriteLine("L 0300 3100 0630 2400 00 3")
    pw.WriteLine("L 0630 2400 1965 0600 00 3")
    pw.WriteLine("L 1965 0600 3300 0600 00 3")
    pw.WriteLine("L 0300 3100 0800 2400 00 3")
    pw.WriteLine("L 0800 2400 1800 1500 00 3")
    pw.WriteLine("L 1800 1500 3300 1500 00 3")
    pw.WriteLine("L 0300 3100 1050 2400 00 3")
    pw.WriteLine("L 1050 2400 2550 1500 00 3")
    ' Zone labels placed inside the regions bounded by those polylines.
    pw.WriteLine("K 2500 0400 0100 0100 00 3")
    pw.WriteLine("Ⅳ")
    pw.WriteLine("K 2500 1100 0100 0100 00 3")
    pw.WriteLine("Ⅲ")
    pw.WriteLine("K 1700 1900 0100 0100 00 3")
    pw.WriteLine("Ⅱ")
    pw.WriteLine("K 2500 2500 0100 0100 00 3")
    pw.WriteLine("Ⅰ")

    ' Plots each row's pre-correction point (h_nti0 against t_acc); without response acceleration
    ' input it also writes the row number.
    For i = 0 To dcnt.cal_ns - 1
      If 0.0001 > dsou(0).hl - deki(i).snd - dsou(dcnt.ds - 1).hl Then Exit For
      ' Rows with a negative kekka get no marker and no number.
      If deki(i).kekka >= 0 Then
        Dim x As Double
        Dim y As Double
        ' x feeds the vertical (N) axis and y the horizontal (acceleration) axis.
        x = deki(i).h_nti0
        y = deki(i).t_acc
        ' Values beyond the axes are pinned just outside the frame. N 30.5 maps to Y 50, above the
        ' edge at 100, and 605 gal maps to X 3325, right of the edge at 3300.
        If x > 30.0 Then
          x = 30.5
        End If
        If y > 600.0 Then
          y = 605.0
        End If
        'Ver.4.2.2 (Kekka=-1,-2)
        If (dinf.h_eki = 0 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 0 And Form1.FLIP_SW = True) Then
          ' Without response acceleration each marker style record starts "D 13". For k_34 = 0,
          ' classes 1 to 4 each have their own fill, and a point with 0 < N ≤ 30 beyond 600 gal
          ' gets white.
          If deki(i).k_34 = 0 Then    'Ver.1.4.10
             ' -1.0 fails the later x > -0.501 test, so a negative N leaves the point and its
             ' number off the chart.
             If x < 0.0 Then x = -1.0
            If x <= 30.0 AndAlso (y > 600.0 And x > 0.0) Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFFFF 1")
            End If
            If deki(i).kekka = 4 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFF0000 1")
            End If
            If deki(i).kekka = 3 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
            End If
            If deki(i).kekka = 2 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0x00FFFF 1")
            End If
            If deki(i).kekka = 1 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0x0000FF 1")
            End If
          Else
            ' For k_34 not 0, a negative N becomes -0.5, which passes x > -0.501 and lands at Y
            ' 3150, just under the bottom edge.
            If x < 0.0 Then x = -0.5
            ' Classes 1 to 3 share the yellow fill here. Class 0 is coloured by position: white
            ' past 600 gal, red past N 30, yellow otherwise.
            If deki(i).kekka = 4 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFF0000 1")
            End If
            If deki(i).kekka = 3 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
            End If
            If deki(i).kekka = 2 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
            End If
            If deki(i).kekka = 1 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
            End If
            If deki(i).kekka = 0 Then
              If y > 600.0 Then
                pw.WriteLine("D 13 0 0 0x000000 1 0xFFFFFF 1")
              ElseIf x > 30.0 Then
                pw.WriteLine("D 13 0 0 0x000000 1 0xFF0000 1")
              Else
                pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
              End If
            End If
          End If
        ElseIf dinf.eki_prn = 0 Then
          ' With response acceleration input, pre-correction points get "D 04" styles with a
          ' different palette, but only when Eki_PdfFlag was 0; otherwise neither a style nor a
          ' shape is written for them.
          If deki(i).k_34 = 0 Then    'Ver.1.4.10
            If x < 0.0 Then x = -1.0
            If x <= 30.0 AndAlso (y > 600.0 And x > 0.0) Then
              pw.WriteLine("D 04 0 0 0x000000 1 0xFFFFFF 1")
            End If
            If deki(i).kekka = 4 Then
              pw.WriteLine("D 04 0 0 0x000000 1 0xED9564 1")
            End If
            If deki(i).kekka = 3 Then
              pw.WriteLine("D 04 0 0 0x000000 1 0xa37600 1")
            End If
            If deki(i).kekka = 2 Then
              pw.WriteLine("D 04 0 0 0x000000 1 0x00a0ab 1")
            End If
            If deki(i).kekka = 1 Then
              pw.WriteLine("D 04 0 0 0x000000 1 0x0e0b9e 1")
            End If
          Else
            ' Same -0.5 placement rule as for the circle markers.
            If x < 0.0 Then x = -0.5
            If deki(i).kekka = 4 Then
              pw.WriteLine("D 04 0 0 0x000000 1 0xED9564 1")
            End If
            If deki(i).kekka = 3 Then
              pw.WriteLine("D 04 0 0 0x000000 1 0xa37600 1")
            End If
            If deki(i).kekka = 2 Then
              pw.WriteLine("D 04 0 0 0x000000 1 0xa37600 1")
            End If
            If deki(i).kekka = 1 Then
              pw.WriteLine("D 04 0 0 0x000000 1 0xa37600 1")
            End If
            If deki(i).kekka = 0 Then
              If y > 600.0 Then
                pw.WriteLine("D 04 0 0 0x000000 1 0xFFFFFF 1")
              ElseIf x > 30.0 Then
                pw.WriteLine("D 04 0 0 0x000000 1 0xED9564 1")
              Else
                pw.WriteLine("D 04 0 0 0x000000 1 0xa37600 1")
              End If
            End If
          End If
        End If

        ' The shape follows the same switch: circles of radius 25 without response acceleration,
        ' and triangles of radius 30 when it is present and eki_prn is 0.
        If (dinf.h_eki = 0 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 0 And Form1.FLIP_SW = True) Then
          'Ver.4.2.2
          If x > -0.501 Then
            ' The circle is drawn as 13 points every 30 degrees from 0 to 2π, the last repeating
            ' the first. Each point is offset by 25·sin in X and 25·cos in Y, so angle 0 sits 25
            ' units toward larger Y. An "A" record with the centre, radius 25 and 3 follows.
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(0.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(0.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(PAI / 6.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(PAI / 6.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(PAI / 2.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(PAI / 2.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(2.0 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(2.0 * PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(5 * PAI / 6.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(5.0 * PAI / 6.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(PAI), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(PAI), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(7 * PAI / 6.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(7.0 * PAI / 6.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(4 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(4.0 * PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(3 * PAI / 2.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(3.0 * PAI / 2.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(5 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(11 * PAI / 6.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(11.0 * PAI / 6.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(2 * PAI), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(2.0 * PAI), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300, "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000, "0000 ")
            cFILE = cFILE & "25 3"
            pw.WriteLine("A " & cFILE)
          End If

        ElseIf dinf.eki_prn = 0 Then
          'Ver.4.2.2
          If x > -0.501 Then
            ' Triangle vertices sit at angles π, 5π/3 and π/3 on radius 30. For a point at (1800,
            ' 1600) they come out as (1800, 1570), (1774, 1615) and (1826, 1615), with the apex
            ' toward smaller Y. Four bare points come first, then three L records join the
            ' vertices.
            cFILE = Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(PAI), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(PAI), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(5 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(PAI), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(PAI), "0000 ")
            pw.WriteLine(cFILE)
            ' Each end contributes two "0000 " fields; the trailing blank of the last one plus " 0
            ' 3" puts two spaces before the style values.
            cFILE = Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(PAI), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(PAI), "0000 ")
            cFILE = cFILE & Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(5 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
            pw.WriteLine("L " & cFILE & " 0 3")
            cFILE = Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(5 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(PAI / 3.0), "0000 ")
            pw.WriteLine("L " & cFILE & " 0 3")
            cFILE = Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(y / 600.0 * 3000 + 300 + 30 * Math.Sin(PAI), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30 * Math.Cos(PAI), "0000 ")
            pw.WriteLine("L " & cFILE & " 0 3")
          End If
        End If

        ' 通し番号の表示
        If (dinf.h_eki = 0 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 0 And Form1.FLIP_SW = True) Then
           ' Row numbers are written only on the chart without response acceleration, offset 30
           ' from the point centre in both X and Y.
           If x > -0.501 Then      'Ver.4.2.2
            cFILE = Format(y / 600.0 * 3000 + 330, "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30, "0000 ")
            cFILE = cFILE & "0070 0070 00 3"
            ' With k_34 = 0 every plotted row gets its plain number. Otherwise classes 1 and 2,
            ' and class 0 with N between -0.501 and 0, get "(Ⅲ)" appended; the remaining classes
            ' get the plain number.
            If deki(i).k_34 = 0 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0"))
            ElseIf deki(i).kekka = 4 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0"))
            ElseIf deki(i).kekka = 3 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0"))
            ElseIf deki(i).kekka = 2 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0") & "(Ⅲ)")
            ElseIf deki(i).kekka = 1 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0") & "(Ⅲ)")
            ElseIf deki(i).kekka = 0 And x > 0.0 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0"))
            ElseIf deki(i).kekka = 0 And x > -0.501 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0") & "(Ⅲ)")
            End If
          End If
        End If
      End If
    Next i

' Add_20131008 =====================================================================
    If (dinf.h_eki = 1 And Form1.FLIP_SW = False) Or (dinf.h_eki_F = 1 And Form1.FLIP_SW = True) Then

      ' Post-correction points are drawn only with response acceleration input. Acceleration is
      ' h_acc2 when k_34 = 1 and h_acc otherwise. Each point becomes a circle whose fill and label
      ' follow h_kekka with the same rules as the first chart loop.
      Dim x As Double
      Dim y As Double
      For i = 0 To dcnt.cal_ns - 1
        If 0.0001 > dsou(0).hl - deki(i).snd - dsou(dcnt.ds - 1).hl Then Exit For
        If deki(i).h_kekka >= 0 Then
          x = deki(i).h_nti0

          ' y2 keeps the unclamped value for placing the label further down.
          If deki(i).k_34 = 1 Then
            y = deki(i).h_acc2
            y2 = deki(i).h_acc2
          Else
            y = deki(i).h_acc
            y2 = deki(i).h_acc
          End If
          If x > 30.0 Then
            x = 30.5
          End If
          If y > 600.0 Then
            y = 605.0
          End If
          'Ver.4.2.2 (Kekka=-1,-2)
          If deki(i).k_34 = 0 Then    'Ver.1.4.10
            ' Negative N handling matches the first chart loop: -1.0 drops the point for k_34 = 0,
            ' and -0.5 keeps it just under the axis otherwise.
            If x < 0.0 Then x = -1.0
            If x <= 30.0 AndAlso (y > 600.0 And x > 0.0) Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFFFF 1")
            End If
            If deki(i).h_kekka = 4 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFF0000 1")
            End If
            If deki(i).h_kekka = 3 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
            End If
            If deki(i).h_kekka = 2 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0x00FFFF 1")
            End If
            If deki(i).h_kekka = 1 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0x0000FF 1")
            End If
          Else
            If x < 0.0 Then x = -0.5
            If deki(i).h_kekka = 4 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFF0000 1")
            End If
            If deki(i).h_kekka = 3 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
            End If
            If deki(i).h_kekka = 2 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
            End If
            If deki(i).h_kekka = 1 Then
              pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
            End If
            If deki(i).h_kekka = 0 Then
              If y > 600.0 Then
                pw.WriteLine("D 13 0 0 0x000000 1 0xFFFFFF 1")
              ElseIf x > 30.0 Then
                pw.WriteLine("D 13 0 0 0x000000 1 0xFF0000 1")
              Else
                pw.WriteLine("D 13 0 0 0x000000 1 0xFFFF00 1")
              End If
            End If
          End If
          ' Same 13-point circle and A record as the pre-correction circles.
          If x > -0.501 Then    'Ver.1.4.10
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(0.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(0.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(PAI / 6.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(PAI / 6.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(PAI / 2.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(PAI / 2.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(2.0 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(2.0 * PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(5 * PAI / 6.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(5.0 * PAI / 6.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(PAI), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(PAI), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(7 * PAI / 6.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(7.0 * PAI / 6.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(4 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(4.0 * PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(3 * PAI / 2.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(3.0 * PAI / 2.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(5 * PAI / 3.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(11 * PAI / 6.0), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(11.0 * PAI / 6.0), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300 + 25 * Math.Sin(2 * PAI), "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 25 * Math.Cos(2.0 * PAI), "0000 ")
            pw.WriteLine(cFILE)
            cFILE = Format(y / 600.0 * 3000 + 300, "0000 ")
            cFILE = cFILE & Format(3100 - x / 30.0 * 3000, "0000 ")
            cFILE = cFILE & "25 3"
            pw.WriteLine("A " & cFILE)


            ' 応答加速度の表示 通し番号
            If y2 >= deki(i).t_acc Then
              ' The label goes 330 to the right when the corrected acceleration is at least t_acc.
              ' Otherwise it is offset 100 for classes 1 and 2 and 220 for the rest. For example,
              ' t_acc 300 and h_acc 250 with h_kekka 3 give X = 250 / 600 * 3000 + 220 = 1470.
              cFILE = Format(y / 600.0 * 3000 + 330, "0000 ")

            ElseIf deki(i).h_kekka = 2 Or deki(i).h_kekka = 1 Then
              cFILE = Format(y / 600.0 * 3000 + 100, "0000 ")

            Else
              cFILE = Format(y / 600.0 * 3000 + 220, "0000 ")
            End If

            cFILE = cFILE & Format(3100 - x / 30.0 * 3000 + 30, "0000 ")
            cFILE = cFILE & "0070 0070 00 3"
            ' Same suffix rules as the first chart loop, applied to h_kekka.
            If deki(i).k_34 = 0 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0"))
            ElseIf deki(i).h_kekka = 4 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0"))
            ElseIf deki(i).h_kekka = 3 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0"))
            ElseIf deki(i).h_kekka = 2 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0") & "(Ⅲ)")
            ElseIf deki(i).h_kekka = 1 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0") & "(Ⅲ)")
            ElseIf deki(i).h_kekka = 0 And x > 0.0 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0"))
            ElseIf deki(i).h_kekka = 0 And x > -0.501 Then
              pw.WriteLine("K " & cFILE)
              pw.WriteLine(Format(i + 1, "0") & "(Ⅲ)")
            End If
          End If
        End If
      Next i

      ' When eki_prn is 0, a legend is drawn right of the frame at X 3500: a red circle at Y 300
      ' labelled 補正後 and a triangle at Y 200 labelled 補正前. Here y holds the X coordinate and x the
      ' Y coordinate, the reverse of the plotting loops.
      If dinf.eki_prn = 0 Then
        pw.WriteLine("D 13 0 0 0x000000 1 0xFF0000 1")
        y = 3500 : x = 300
        cFILE = Format(y + 25 * Math.Sin(0.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(0.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(PAI / 6.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(PAI / 6.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(PAI / 3.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(PAI / 2.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(PAI / 2.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(2.0 * PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(2.0 * PAI / 3.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(5 * PAI / 6.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(5.0 * PAI / 6.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(PAI), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(PAI), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(7 * PAI / 6.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(7.0 * PAI / 6.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(4 * PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(4.0 * PAI / 3.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(3 * PAI / 2.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(3.0 * PAI / 2.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(5 * PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(11 * PAI / 6.0), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(11.0 * PAI / 6.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 25 * Math.Sin(2 * PAI), "0000 ")
        cFILE = cFILE & Format(x + 25 * Math.Cos(2.0 * PAI), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y, "0000 ")
        cFILE = cFILE & Format(x, "0000 ")
        cFILE = cFILE & "25 3"
        pw.WriteLine("A " & cFILE)

        pw.WriteLine("K 3600 0350 0100 0100 00 3")
        pw.WriteLine("補正後")

        ' The legend triangle uses the same fill as the class Ⅳ pre-correction triangles.
        pw.WriteLine("D 04 0 0 0x000000 1 0xED9564 1")
        y = 3500 : x = 200
        cFILE = Format(y + 30 * Math.Sin(PAI), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(PAI), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 30 * Math.Sin(5 * PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 30 * Math.Sin(PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(PAI / 3.0), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 30 * Math.Sin(PAI), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(PAI), "0000 ")
        pw.WriteLine(cFILE)
        cFILE = Format(y + 30 * Math.Sin(PAI), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(PAI), "0000 ")
        cFILE = cFILE & Format(y + 30 * Math.Sin(5 * PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
        pw.WriteLine("L " & cFILE & " 0 3")

        cFILE = Format(y + 30 * Math.Sin(5 * PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(5.0 * PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(y + 30 * Math.Sin(PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(PAI / 3.0), "0000 ")
        pw.WriteLine("L " & cFILE & " 0 3")
        cFILE = Format(y + 30 * Math.Sin(PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(PAI / 3.0), "0000 ")
        cFILE = cFILE & Format(y + 30 * Math.Sin(PAI), "0000 ")
        cFILE = cFILE & Format(x + 30 * Math.Cos(PAI), "0000 ")
        pw.WriteLine("L " & cFILE & " 0 3")
        pw.WriteLine("K 3600 0250 0100 0100 00 3")
        pw.WriteLine("補正前")
      End If
    End If
' Add_20131008_End ================================================================

    pw.Close()

    ' Soil column drawing; the name inside the file is EKIJYO30.PZK for both runs.
    If Form1.FLIP_SW = False Then
        cFILE = "EKIJYO30.PZK"
    Else
        cFILE = "EKIJYO3F.PZK"
    End If
    pw = My.Computer.FileSystem.OpenTextFileWriter(cFILE, False, System.Text.Encoding.GetEncoding("shift_jis"))
    pw.WriteLine("EKIJYO30.PZK")
    ' The second number grows with the deepest row: last snd = 12.3 gives Int(17.3) + 1 = 18, so
    ' the line reads "46,18".
    pw.WriteLine("46," & ((Int(deki(dcnt.cal_ns - 1).snd + 5.0)) + 1).ToString())
    ' Header band from 0 to 300 split into nine boxes: water level, ground elevation, wet and
    ' submerged unit weights, row number, depth, N value, fines content and plasticity index.
    pw.WriteLine("Q 0000 0000 0400 0300 0 1")
    pw.WriteLine("Q 0400 0000 0800 0300 0 1")
    pw.WriteLine("Q 0800 0000 1200 0300 0 1")
    pw.WriteLine("Q 1200 0000 1600 0300 0 1")
    pw.WriteLine("Q 1600 0000 1800 0300 0 1")
    pw.WriteLine("Q 1800 0000 2200 0300 0 1")
    pw.WriteLine("Q 2200 0000 2400 0300 0 1")
    pw.WriteLine("Q 2400 0000 2800 0300 0 1")
    pw.WriteLine("Q 2800 0000 3200 0300 0 1")
    ' Each header cell gets text at Y 120 and, for units, at Y 200.
    pw.WriteLine("K 0000 0120 70 70 0 1")
    pw.WriteLine("  地下水位")    '(m)
    pw.WriteLine("K 0400 0120 70 70 0 1")
    pw.WriteLine("  地盤標高")    '(m)
    pw.WriteLine("K 0800 0120 70 70 0 1")
    pw.WriteLine("  空中重量")
    pw.WriteLine("K 1200 0120 70 70 0 1")
    pw.WriteLine("  水中重量")
    pw.WriteLine("K 1600 0120 70 70 0 1")
    pw.WriteLine("  No")
    pw.WriteLine("K 1800 0120 70 70 0 1")
    pw.WriteLine("    深度")
    pw.WriteLine("K 2200 0120 70 70 0 1")
    pw.WriteLine("  N値")
    pw.WriteLine("K 2400 0120 70 70 0 1")
    pw.WriteLine("   細粒分")
    pw.WriteLine("K 2400 0200 70 70 0 1")
    pw.WriteLine(" 含有率(%)")
    pw.WriteLine("K 2800 0120 70 70 0 1")
    pw.WriteLine("  塑性指数")
    pw.WriteLine("K 0000 0200 70 70 0 1")
    pw.WriteLine("    (m)")
    pw.WriteLine("K 0400 0200 70 70 0 1")
    pw.WriteLine("    (m)")
    pw.WriteLine("K 0800 0200 70 70 0 1")
    pw.WriteLine("  (kN/m3)")
    pw.WriteLine("K 1200 0200 70 70 0 1")
    pw.WriteLine("  (kN/m3)")
    pw.WriteLine("K 1800 0200 70 70 0 1")
    pw.WriteLine("    (m)")
    pw.WriteLine("K 2800 0200 70 70 0 1")
    pw.WriteLine("     IP")

    '地盤データ(地層データ）
    Dim g_ray As Double, z_wc As Double

    ' z_wc holds the previous bottom in drawing units. Depth in metres times 100, plus the 300
    ' header, gives the vertical position.
    z_wc = 0.0
    For i = 0 To dcnt.cal_ns - 1
      ' Rows at 1.5 m and 3.0 m produce boxes spanning 300 to 450 and 450 to 600, each labelled at
      ' its lower edge. This loop covers every row, with no depth cutoff.
      g_ray = deki(i).snd * 100.0
      cFILE = "1600 " & Format(z_wc + 300, "0000 ")
      cFILE = cFILE & "1800 " & Format(g_ray + 300, "0000 ")
      cFILE = cFILE & "0 1"
      pw.WriteLine("Q " & cFILE)
      pw.WriteLine("K 1600 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
      pw.WriteLine("  " & moji(2, Format(i + 1, "0")))        '2Byte使用
      cFILE = "1800 " & Format(z_wc + 300, "0000 ")
      cFILE = cFILE & "2200 " & Format(g_ray + 300, "0000 ")
      cFILE = cFILE & "0 1"
      pw.WriteLine("Q " & cFILE)
      pw.WriteLine("K 1800 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
      pw.WriteLine(" " & moji(9, Format(deki(i).snd, "0.000")))   '9Byte使用
      cFILE = "2200 " & Format(z_wc + 300, "0000 ")
      cFILE = cFILE & "2400 " & Format(g_ray + 300, "0000 ")
      cFILE = cFILE & "0 1"
      pw.WriteLine("Q " & cFILE)
      ' The N value text starts at 2160, slightly left of its column edge at 2200.
      pw.WriteLine("K 2160 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
      pw.WriteLine(" " & moji(5, Format(deki(i).nti, "0.0")))  '5Byte使用
      cFILE = "2400 " & Format(z_wc + 300, "0000 ")
      cFILE = cFILE & "2800 " & Format(g_ray + 300, "0000 ")
      cFILE = cFILE & "0 1"
      pw.WriteLine("Q " & cFILE)
      pw.WriteLine("K 2400 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
      pw.WriteLine(" " & moji(9, Format(deki(i).sg, "0.000")))  '9Byte使用
      cFILE = "2800 " & Format(z_wc + 300, "0000 ")
      cFILE = cFILE & "3200 " & Format(g_ray + 300, "0000 ")
      cFILE = cFILE & "0 1"
      pw.WriteLine("Q " & cFILE)
      pw.WriteLine("K 2800 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
      pw.WriteLine(" " & moji(9, Format(deki(i).ip, "0.000")))  '9Byte使用
      z_wc = g_ray
    Next i

    ' This second pass draws the elevation and unit weight columns from the boundaries in dsou. j
    ' becomes 1 once a boundary reaches the deepest row.
    z_wc = 0.0
    j = 0
    pw.WriteLine("K 0400 0300 70 70 0 1")
    ' The top elevation is printed at the lower edge of the header; every boundary depth is
    ' measured down from it.
    k1 = dsou(0).hl
    pw.WriteLine(" " & moji(9, Format(k1, "0.000")))   '9ﾊﾞｲﾄ入力
    For i = 0 To dcnt.ds - 1
      ' Only boundaries below the top elevation are drawn; dsou(0) itself never passes this test.
      If dsou(i).hl < k1 Then
        g_ray = (k1 - dsou(i).hl) * 100.0
        ' A boundary at or below the deepest row is pinned to that row's depth, comparing integer
        ' parts of the values times 100. Its label is k1 minus that depth, in parentheses. For
        ' example, k1 = 10, hl = -5 and last snd = 12 give 1500 ≥ 1200, so the box ends at 1200
        ' labelled -2.000.
        If Int(g_ray) >= Int(deki(dcnt.cal_ns - 1).snd * 100.0) Then
          g_ray = deki(dcnt.cal_ns - 1).snd * 100.0
          j = 1
          cFILE = "0400 " & Format(z_wc + 300, "0000 ")
          cFILE = cFILE & "0800 " & Format(g_ray + 300, "0000 ")
          cFILE = cFILE & "0 1"
          pw.WriteLine("Q " & cFILE)
          pw.WriteLine("K 0400 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
          pw.WriteLine(" (" & moji(8, Format(k1 - deki(dcnt.cal_ns - 1).snd, "0.000")) & ")")
          ' The footnote sits 80 units below the pinned boundary; the same text is written for
          ' both FLIP states.
          pw.WriteLine("K 0400 " & Format(g_ray + 380, "0000") & " 70 70 0 1")


    If Form1.FLIP_SW = False Then
            pw.WriteLine("※()内の標高は最終深度" & Format(deki(dcnt.cal_ns - 1).snd, "0.000") & "mの地盤標高を示す。")
    Else
            pw.WriteLine("※()内の標高は最終深度" & Format(deki(dcnt.cal_ns - 1).snd, "0.000") & "mの地盤標高を示す。")
    End If

        Else
          ' A boundary above the deepest row gets a box from the previous boundary and its own
          ' elevation label.
          cFILE = "0400 " & Format(z_wc + 300, "0000 ")
          cFILE = cFILE & "0800 " & Format(g_ray + 300, "0000 ")
          cFILE = cFILE & "0 1"
          pw.WriteLine("Q " & cFILE)
          pw.WriteLine("K 0400 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
          pw.WriteLine(" " & moji(9, Format(dsou(i).hl, "0.000")))   '9Byte使用
        End If
        ' The unit weight cells for the layer ending at this boundary use dsou(i - 1), the
        ' boundary above it.
        cFILE = "0800 " & Format(z_wc + 300, "0000 ")
        cFILE = cFILE & "1200 " & Format(g_ray + 300, "0000 ")
        cFILE = cFILE & "0 1"
        pw.WriteLine("Q " & cFILE)
        If i <> 0 Then
          pw.WriteLine("K 0800 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
          pw.WriteLine(" " & moji(9, Format(dsou(i - 1).ra, "0.000")))
        End If
        cFILE = "1200 " & Format(z_wc + 300, "0000 ")
        cFILE = cFILE & "1600 " & Format(g_ray + 300, "0000 ")
        cFILE = cFILE & "0 1"
        pw.WriteLine("Q " & cFILE)
        If i <> 0 Then
          pw.WriteLine("K 1200 " & Format(g_ray + 300, "0000") & " 70 70 0 1")
          pw.WriteLine(" " & moji(9, Format(dsou(i - 1).rs, "0.000")))
        End If
        ' z_wc now tracks boundary depths; it was reset to 0 before this loop.
        z_wc = g_ray
      End If
      ' Stops after the pinned boundary, so nothing is drawn below the deepest row.
      If j = 1 Then Exit For
    Next i
    ' With tsw set, a line marks ground height detc.tihyou in the elevation column. A note is
    ' placed 150 units below the last boundary drawn (g_ray + 450).
    If detc.tsw <> 0 Then
      pw.WriteLine("L 0400 " & Format((k1 - detc.tihyou) * 100 + 300, "0000") & " 0800 " & Format((k1 - detc.tihyou) * 100 + 300, "0000") & " 1 1")
      pw.WriteLine("K 0400 " & Format(g_ray + 450, "0000") & " 70 70 0 1")
      pw.WriteLine("※等価N値を算定する際の地盤高 =" & moji(8, Format(detc.tihyou, "0.000")) & "m")
    End If
    '地下水位
    If k1 > detc.wl Then
      ' When the water level is below the top elevation, one box runs from the top to the water
      ' depth, the level is labelled there, and a second box continues to the deepest row. For
      ' example, k1 = 10 and wl = 8 put the water line at Y 500.
      cFILE = "0000 " & Format(300.0, "0000 ")
      cFILE = cFILE & "0400 " & Format((k1 - detc.wl) * 100.0 + 300, "0000 ")
      cFILE = cFILE & "0 1"
      pw.WriteLine("Q " & cFILE)
      pw.WriteLine("K 0000 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300, "0000") & " 70 70 0 1")
      pw.WriteLine(" " & moji(9, Format(detc.wl, "0.000")))   '9ﾊﾞｲﾄ使用格納
      ' ライン等の追加
      ' 地下水位
      pw.WriteLine("L 0060 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300, "0000") & " 0030 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 - 30, "0000") & " 0 1")
      ' This record and its neighbours draw a triangle whose point touches the water line and
      ' whose base is 30 above it. Three shrinking dashes follow at +10, +20 and +30.
      pw.WriteLine("L 0060 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300, "0000") & " 0090 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 - 30, "0000") & " 0 1")
      pw.WriteLine("L 0030 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 - 30, "0000") & " 0090 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 - 30, "0000") & " 0 1")

      pw.WriteLine("L 0030 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 + 10, "0000") & " 0090 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 + 10, "0000") & " 0 1")
      pw.WriteLine("L 0040 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 + 20, "0000") & " 0080 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 + 20, "0000") & " 0 1")
      pw.WriteLine("L 0050 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 + 30, "0000") & " 0070 " & Format((dsou(0).hl - detc.wl) * 100.0 + 300 + 30, "0000") & " 0 1")
      cFILE = "0000 " & Format((k1 - detc.wl) * 100.0 + 300, "0000 ")
      cFILE = cFILE & "0400 " & Format(deki(dcnt.cal_ns - 1).snd * 100.0 + 300, "0000 ")
      cFILE = cFILE & "0 1"
      pw.WriteLine("Q " & cFILE)
    Else
      ' With water at or above the top elevation, a single box spans the full depth and the level
      ' appears in parentheses at the top.
      cFILE = "0000 " & Format(300.0, "0000 ")
      cFILE = cFILE & "0400 " & Format(deki(dcnt.cal_ns - 1).snd * 100.0 + 300, "0000 ")
      cFILE = cFILE & "0 1"
      pw.WriteLine("Q " & cFILE)
      pw.WriteLine("K 0000 0400 70 70 0 1")
      pw.WriteLine(" (" & moji(7, Format(detc.wl, "0.000")) & ")")
    End If

    pw.Close()

        ' A normal finish leaves here so the error handler is not run.
        Exit Sub


L0:
        ' Shown for any runtime error after the handler was set; files finished before the failure
        ' stay on disk, and later ones are not written.
        MsgBox("液状化判定の帳票作成に失敗しました。", MsgBoxStyle.Exclamation, "帳票エラー")
        ' pw is Nothing only if the very first open failed; otherwise it is the last writer
        ' opened.
        If Not (pw Is Nothing) Then
            pw.Close()
        End If

    End Sub

End Module
