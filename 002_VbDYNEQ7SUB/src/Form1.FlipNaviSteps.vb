' This partial Form1 drives the FLIP dynamic-analysis steps and the related screen logic.
' FLIP_ANS_WAVE reads the type-1 acceleration block from ff.24 into twav_F and finds its peak, and
' Button1_Click_1 writes that text layout from the binary ff.21. Btn_0611_Click runs the
' liquefaction sequence through shared module state (dsou, deki, dcnt, FLIP_EKI, FLIP_SW). Other
' handlers record the chosen FLIP executable, open dialogs, gate tab pages, and keep the period
' soil tables d_tu and d_tb in step with their grids and counters.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the acceleration waveform from FLIP_ANS_WAVE's source file DYN_PATH\FLIP解析\ff.24 into
    ''' twav_F and stores its peak in twav_F.max_wav and twav_F.max_tim; on a read error or a NaN
    ''' sample it shows a message and returns to DYN_PATH.
    ''' </summary>
    Private Sub FLIP_ANS_WAVE()
        'FLIP解析結果(加速度波形)
        Dim linea As String
        Dim valb() As String
        Dim i, ii As Integer
        Dim wave_cnt As Long
        Dim wave_read_cnt As Long
        Dim dec As Double


        On Error GoTo Err_Renamed

        'FLIPプログラムの一枚目の出力 ff.24 （これが一番当てになる
        Dim objReader As New System.IO.StreamReader(DYN_PATH & "\FLIP解析\" & "ff.24", System.Text.Encoding.GetEncoding("UTF-8"))
        ' Skips whole blocks until the header's TYPE NO. field equals 1. Each skipped block is a
        ' header, one title line and wave_cnt data lines.
        Do While objReader.EndOfStream <> True

            linea = objReader.ReadLine
            ' In the layout Button1_Click_1 writes, columns 1-5 hold the sample count and columns
            ' 17-21 hold the TYPE NO. value.
            wave_cnt = Val(Mid(linea, 1, 5))
            If 1.0# = Val(Mid(linea, 17, 5)) Then Exit Do
            linea = objReader.ReadLine
            For wave_read_cnt = 0 To wave_cnt - 1
                linea = objReader.ReadLine
            Next wave_read_cnt
        Loop
        ' If the stream ran out before a TYPE NO. 1 header, nothing is loaded and twav_F keeps its
        ' previous contents.
        If objReader.EndOfStream <> True Then
            'かさまし対象波形データの初期化
            twav_F.dat = New Double(0) {}
            twav_F.dat2 = New Double(0) {}
            twav_F.dat(0) = 0.0#
            twav_F.dat2(0) = 0.0#
            ' The array gets wave_cnt slots but only wave_cnt-1 are filled, because the first data
            ' line is skipped below; the last slot stays 0. For example, wave_cnt=1000 gives
            ' ws=999 and fills indices 0-998.
            twav_F.ws = wave_cnt - 1
            twav_F.tim = dwav_F.tim
            dwav_F.tim2 = dwav_F.tim
            twav_F.dat = New Double(twav_F.ws) {}
            twav_F.dat2 = New Double(twav_F.ws) {}
            ' Resets the dafs_F series to a single empty entry and turns FILTER_SW off, so a new
            ' waveform starts unfiltered.
            dafs_F.cnt = 0
            dafs_F.pit = New Double(dafs_F.cnt) {}
            dafs_F.dat = New Double(dafs_F.cnt) {}
            dafs_F.dat2 = New Double(dafs_F.cnt) {}
            FILTER_SW = False
            ' Consumes the title line and then the block's first data line; neither becomes a
            ' sample.
            linea = objReader.ReadLine

            linea = objReader.ReadLine

            For wave_read_cnt = 0 To wave_cnt - 2
                linea = objReader.ReadLine
                ' Spaces are turned into commas and empty tokens are ignored, so runs of blanks
                ' act as one separator and ii counts only real fields.
                linea = Trim(linea)
                linea = linea.Replace(" ", ",")
                valb = linea.Split(",")
                ii = 0
                For i = 0 To valb.Count - 1
                    If valb(i).Equals("") = False Then
                        ' Only the second non-empty field is taken. For example, "1.0E-02
                        ' -3.4E-01" stores -0.34*100 = -34.
                        If ii = 1 Then
                            ' A NaN sample aborts the load and shrinks twav_F to one element with
                            ' ws=0, so later code sees an empty waveform.
                            If valb(i).Equals("NaN") Then
                                objReader.Close()
                                MsgBox("解析結果の波形ﾌｧｲﾙが読み込み出来ません。FLIP解析が異常終了した可能性があります", MsgBoxStyle.Exclamation, "FLIP解析エラー")
                                ChDrive(DYN_PATH)
                                ChDir(DYN_PATH)
                                'かさまし対象波形データの初期化
                                twav_F.dat = New Double(0) {}
                                twav_F.dat2 = New Double(0) {}
                                twav_F.ws = 0
                                Exit Sub
                            Else
                                twav_F.dat(wave_read_cnt) = Val(valb(i)) * 100.0#
                            End If
                        End If
                        ii = ii + 1
                    End If
                Next i

            Next wave_read_cnt
            objReader.Close()
            '----------波形の最大値を求める-----------
            dec = 0
            ' Keeps the signed sample with the largest magnitude. The strict < keeps the first of
            ' equal peaks, and an all-zero wave leaves max_wav and max_tim unchanged.
            For wave_read_cnt = 0 To twav_F.ws - 1
                If dec < Math.Abs(twav_F.dat(wave_read_cnt)) Then
                    dec = Math.Abs(twav_F.dat(wave_read_cnt))
                    twav_F.max_wav = twav_F.dat(wave_read_cnt)
                    ' Time is step × (index+1). For example, tim=0.01 with the peak at index 249
                    ' gives 2.5.
                    twav_F.max_tim = twav_F.tim * (wave_read_cnt + 1)
                End If
            Next wave_read_cnt
        Else
            objReader.Close()
        End If
        Exit Sub

' Closes the reader if it was opened. Samples read before the error stay in twav_F.
Err_Renamed:
        If Not objReader Is Nothing Then
            objReader.Close()
        End If
        MsgBox("解析結果の波形ﾌｧｲﾙが読み込み出来ません。FLIP解析が異常終了した可能性があります", MsgBoxStyle.Exclamation, "FLIP解析エラー")
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

    End Sub

    ''' <summary>
    ''' Lets the user pick the FLIP executable and records it in EXE_NAME.DAT as its path, followed
    ''' by "32", or "64" when Opt_0601 is checked.
    ''' </summary>
    Private Sub Btn_0615_Click(sender As Object, e As EventArgs) Handles Btn_0615.Click

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        On Error GoTo Err_Renamed
        OpenFileDialog1.Filter = "FLIP解析ﾌﾟﾛｸﾞﾗﾑ (*.exe)|*.exe"
        OpenFileDialog1.FileName = "無題"
        OpenFileDialog1.InitialDirectory = DYN_PATH & "\FLIP解析"
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            ' Errors after the dialog returns are no longer routed to Err_Renamed, so a failure
            ' writing EXE_NAME.DAT raises an exception. A Cancel skips straight to the label and
            ' exits.
            On Error GoTo 0
            Txt_0608.Text = OpenFileDialog1.FileName
            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            Dim objWriter As New System.IO.StreamWriter(DYN_PATH & "\FLIP解析\" & "EXE_NAME.DAT", False, New System.Text.UTF8Encoding(False))
            objWriter.WriteLine(Txt_0608.Text)
            If Opt_0601.Checked = False Then
                objWriter.WriteLine("32")
            Else
                objWriter.WriteLine("64")
            End If
            objWriter.Close()
        End If

Err_Renamed:
        Exit Sub
    End Sub


    Private Sub Btn_0608_Click(sender As Object, e As EventArgs) Handles Btn_0608.Click
        Dim f As New Dialog4

        f.ShowDialog()
        f.Dispose()
    End Sub


    ''' <summary>
    ''' Converts one record of the binary d:\ff.21 into the text layout FLIP_ANS_WAVE parses,
    ''' written to d:\ff.24.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim K2 As flip33_para1
        Dim K3 As flip33_para2
        Dim b(35) As Byte
        Dim aaa As String
        Dim N1 As Integer
        Dim objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("d:\ff.24", False, New System.Text.UTF8Encoding(False))
        Dim ff As Integer
        Dim i As Integer

        Try
        ff = FreeFile()
        FileOpen(ff, "d:\ff.21", OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        ' Integer values read into N1 are discarded. They are read only to step the file position
        ' past them.
        FileGet(ff, N1)
        FileGet(ff, K2, -1)
        FileGet(ff, b, -1, False, False)
        aaa = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(b)
        ' Each number is right-aligned in five columns so the count lands in columns 1-5 and TYPE
        ' NO. in columns 17-21, where FLIP_ANS_WAVE reads them.
        objWriter.WriteLine(Space(5 - Len(Format(K2.para3, ""))) & Format(K2.para3, "#####") & ", " & "TYPE NO.=" & Space(5 - Len(Format(K2.para5, ""))) & Format(K2.para5, "#####") & ", " & "POINT NO.=" & Space(5 - Len(Format(K2.para6, ""))) & Format(K2.para6, "#####"))
        objWriter.WriteLine(aaa)

        FileGet(ff, N1)
        FileGet(ff, N1)

        ' Writes K2.para3 lines, each holding the two K3 values in exponent format.
        For i = 1 To K2.para3
            FileGet(ff, K3, -1)
            objWriter.WriteLine(" " & Format(K3.para1, " 0.0000E+00;-0.0000E-00") & " " & Format(K3.para2, " 0.0000E+00;-0.0000E-00"))

            ' After every 64th value pair, two more integers are skipped before reading continues.
            If i Mod 64 = 0 Then
                FileGet(ff, N1)
                FileGet(ff, N1)
            End If
        Next i
        Finally
            FileClose(ff)
            objWriter.Close()
        End Try
        Exit Sub
    End Sub

    Private Sub Btn_0609_Click(sender As Object, e As EventArgs) Handles Btn_0609.Click
        Dim f As New Dialog10

        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Btn_0610_Click(sender As Object, e As EventArgs) Handles Btn_0610.Click
        Dim f As New Dialog2

        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the liquefaction check in a fixed order: write and read the earthquake files, compute
    ''' cal_ns, build the FLIP conversion file, run the first pass, let Dialog5 change conditions,
    ''' then run the second pass with the EKIJYOU output. FLIP_SW is held true throughout.
    ''' </summary>
    Private Sub Btn_0611_Click(sender As Object, e As EventArgs) Handles Btn_0611.Click
        Dim i As Integer
        Dim wh_ds As Double
        Dim no_eval As Integer


        '　液状化検討地激保存
        FLIP_SW = True
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        '前の処理で地震加速度を読み込むため、
        'フォルダの存在チェックは必要ない
        If Dir("JES00F30.PDT", FileAttribute.Normal) <> "" Then
            Kill("JES00F30.PDT")
        End If

        'JES00F30.PDTの出力
        Call shake_out()

        'ff24ファイルの入力
        Call flip_in()

        '原地盤No解析に対応する間引き土質No の数計算
        no_eval = 0
        ' Counts deki layers whose depth below dsou(0).hl reaches the bottom layer's elevation
        ' (within 0.0001). For example, top 10, bottom -20, snd 30 gives wh_ds=-20, so that layer
        ' is excluded from cal_ns.
        For i = 0 To dcnt.ns - 1
            wh_ds = dsou(0).hl - deki(i).snd
            If 0.0001 > wh_ds - dsou(dcnt.ds - 1).hl Then
                no_eval = no_eval + 1
            End If
        Next i
        dcnt.cal_ns = dcnt.ns - no_eval
        dcnt_F.cal_ns = dcnt.cal_ns

        Call eki_read()

        'EKIJYOU.PDTへ出力のため、ff書き出し時に、何番目のffなのかをカウントし、表現
        FLIP_EKI = FLIP_EKI + 1
        '-------液状化強度のdsou.rlqの変更------
        'dsou.rlq最大値を1または0に持っていくためにFLIP-FL変換ファイル作成
        dsou_jyouken_FLIP_prn(FLIP_EKI)

        'JES00F33.PDTの出力(解析実行
        Call flip_out()

        'JES00F33.PDTの入力(現在のソフトにない
        Call shake_in()

        '基本条件の変更(現在のソフトにない)
        Dim f As New Dialog5

        ' The modal dialog sits between the two passes, so its changes apply to the second
        ' shake_out/flip_in run.
        f.ShowDialog()
        f.Dispose()

        '解析(JES00F30,JES00F33)を実行
        Call shake_out()

        Call flip_in()

        'EKIJYOU.PRNの出力
        Call ekijyou_prn()

        Call flip_out()

        'JES00F30.PDT　入力
        Call shake_in()

        FLIP_SW = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Handles all three option buttons without checking sender.Checked. It first hides every
    ''' structure group and picture, then shows the set for the sender; Opt_0112 takes the Else
    ''' branch.
    ''' </summary>
    Private Sub Opt_0110_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_0111.CheckedChanged, Opt_0110.CheckedChanged, Opt_0112.CheckedChanged

        Gpb_重力式係船岸.Visible = False
        Gpb_重力式防波堤.Visible = False
        Gpb_セル式.Visible = False
        Gpb_自立C型.Visible = False
        Gpb_自立S型.Visible = False
        Gpb_控え矢板.Visible = False
        Gpb_横桟橋.Visible = False
        Chk_0104.Visible = False

        Pic_セル式1.Visible = False
        Pic_セル式2.Visible = False
        Pic_セル式3.Visible = False
        Pic_防波堤マット有.Visible = False
        Pic_防波堤マット無.Visible = False
        Pic_防波堤.Visible = False
        Pic_係船岸1.Visible = False
        Pic_係船岸2.Visible = False
        Pic_係船岸3.Visible = False
        Pic_係船岸土留め.Visible = False
        Pic_控え直杭1.Visible = False
        Pic_控え直杭2.Visible = False
        Pic_控え直杭3.Visible = False
        Pic_控え組杭1.Visible = False
        Pic_控え組杭2.Visible = False
        Pic_控え組杭3.Visible = False
        Pic_自立矢板1.Visible = False
        Pic_自立矢板2.Visible = False
        Pic_自立矢板3.Visible = False
        Pic_二重矢板1.Visible = False
        Pic_二重矢板2.Visible = False
        Pic_二重矢板3.Visible = False
        Pic_漁港.Visible = False
        Pic_漁港係船岸.Visible = False
        Pic_漁港控え直杭1.Visible = False
        Pic_漁港控え直杭2.Visible = False
        Pic_漁港控え直杭3.Visible = False

        Lbl_0103.Visible = True
        Lbl_0104.Visible = True

        Txt_0135.Visible = False
        Txt_0137.Visible = False

        Lbl_0105.Visible = False

        ' Txt_0105, Txt_0106, Label11, Label12, Label18, Label19 and the GroupBox texts are not
        ' reset above, so for Opt_0110 they keep whatever the last branch set.
        If sender Is Opt_0110 Then
            Pic_漁港.Visible = True
            Lbl_0103.Visible = False

        ElseIf sender Is Opt_0111 Then
            Lbl_0105.Visible = True
            Gpb_重力式係船岸.Visible = True
            Chk_0104.Visible = True
            Pic_漁港係船岸.Visible = True
            Pic_係船岸2.Visible = True
            Pic_係船岸3.Visible = True
            Txt_0105.Visible = True
            Txt_0106.Visible = False
            Label11.Visible = True
            Label18.Visible = True
            Label12.Visible = False
            Label19.Visible = False
            GroupBox5.Text = "ケーソン下の地盤条件"
            GroupBox6.Text = "背後地の地盤条件"
            Label9.Text = "ケーソン下地盤の固有周期（s）"
        Else
            Gpb_重力式係船岸.Visible = True
            Label9.Text = "海底面下地盤の固有周期（s）"
            Gpb_重力式係船岸.Visible = True
            Lbl_0105.Visible = True

            Chk_0104.Visible = True
            Pic_漁港控え直杭1.Visible = True
            Pic_漁港控え直杭2.Visible = True
            Pic_漁港控え直杭3.Visible = True
            Txt_0105.Visible = False
            Txt_0106.Visible = False
            Label11.Visible = False
            Label18.Visible = False
            Label12.Visible = False
            Label19.Visible = False
            GroupBox5.Text = "海底面下の地盤条件"
            GroupBox6.Text = "背後地の地盤条件"
        End If
    End Sub

    Private Sub Btn_0612_Click(sender As Object, e As EventArgs) Handles Btn_0612.Click
        ' FLIP_SW is true only while Dialog8 is open.
        FLIP_SW = True
        Dim F As New Dialog8

        F.ShowDialog()
        F.Dispose()
        FLIP_SW = False

    End Sub

    Private Sub Btn_0105_Click(sender As Object, e As EventArgs) Handles Btn_0105.Click
        Dim i As Integer


        '基本条件内の固有周期算出土層データの初期化用ルーチン
        If MsgBox("固有周期算出用の地盤条件を初期化します", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information Or vbDefaultButton2, "初期化確認") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        '固有周期に関する土層条件初期化のための新ルーチン
        '基本条件に関する変数の値を読み込む
        Call put_kihon_jk()

        '基本条件に関する土層データの初期化
        For i = 0 To dcnt.ds - 2
            ' Turns ds layer elevations into ds-1 thicknesses, each taking vs from its upper
            ' layer. For example, elevations 0, -5, -12 give thicknesses 5 and 7; with ds=1 the
            ' table becomes empty.
            d_tu(i).hl = dsou(i).hl - dsou(i + 1).hl
            d_tu(i).vs = dsou(i).vs
        Next i
        ' tg_sw=1 is set together with the new count before set_kihon_jk shows the values.
        dcnt.tu_ds = dcnt.ds - 1
        dfil.tg_sw = 1

        '基本条件に関する変数の値を画面登録条件にセット
        Call set_kihon_jk()
    End Sub

    Private Sub Btn_0106_Click(sender As Object, e As EventArgs) Handles Btn_0106.Click
        Dim i As Integer


        '基本条件内の固有周期算出土層データの初期化用ルーチン
        If MsgBox("固有周期算出用の地盤条件を初期化します", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information Or vbDefaultButton2, "初期化確認") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        '固有周期に関する土層条件初期化のための新ルーチン
        '基本条件に関する変数の値を読み込む
        Call put_kihon_jk()

        '基本条件に関する土層データの初期化
        For i = 0 To dcnt.ds - 2
            ' Same rebuild as Btn_0105_Click but into d_tb and tb_ds, the table that AeC_GRID2
            ' edits.
            d_tb(i).hl = dsou(i).hl - dsou(i + 1).hl
            d_tb(i).vs = dsou(i).vs
        Next i
        dcnt.tb_ds = dcnt.ds - 1
        dfil.tg_sw = 1

        '基本条件に関する変数の値を画面登録条件にセット
        Call set_kihon_jk()
    End Sub

    Private Sub AeC_GRID2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles AeC_GRID2.CellEndEdit
        Dim i As Integer

        ' Commits the edit, then copies every grid row back. Val turns an empty or non-numeric
        ' cell into 0, and the row count becomes the table size.
        AeC_GRID2.EndEdit()
        For i = 0 To AeC_GRID2.AEC_RowCount - 1
            d_tb(i).hl = Val(AeC_GRID2.Rows(i).Cells(0).Value)
            d_tb(i).vs = Val(AeC_GRID2.Rows(i).Cells(1).Value)
        Next
        dcnt.tb_ds = AeC_GRID2.AEC_RowCount
    End Sub
    Private Sub AeC_GRID1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles AeC_GRID1.CellEndEdit
        Dim i As Integer

        AeC_GRID1.EndEdit()
        For i = 0 To AeC_GRID1.AEC_RowCount - 1
            ' AeC_GRID1 feeds d_tu and tu_ds, the table that Btn_0105_Click rebuilds.
            d_tu(i).hl = Val(AeC_GRID1.Rows(i).Cells(0).Value)
            d_tu(i).vs = Val(AeC_GRID1.Rows(i).Cells(1).Value)
        Next
        dcnt.tu_ds = AeC_GRID1.AEC_RowCount
    End Sub

    Private Sub Tab_01_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles Tab_01.Selecting

        ' Pages 1 and 2 open only when Chk_0102 is checked. Page 1 also refreshes the basic
        ' conditions via put_kihon_jk and set_kihon_jk.
        If e.TabPageIndex = 1 Then
            If Chk_0102.Checked = False Then
                e.Cancel = True
                MsgBox("照査用震度を算出しない設定になっています", MsgBoxStyle.Information, "確認")
                Exit Sub
            Else
                Call put_kihon_jk()
                Call set_kihon_jk()
            End If
        End If

        If e.TabPageIndex = 2 Then
            If Chk_0102.Checked = False Then
                e.Cancel = True
                MsgBox("照査用震度を算出しない設定になっています", MsgBoxStyle.Information, "確認")
                Exit Sub
            Else
                ' Page 2 also needs Chk_0104. Without it the change is cancelled and the message
                ' is shown.
                If Chk_0104.Checked = False Then
                    e.Cancel = True
                    MsgBox("固有周期を直接入力する設定になっています", MsgBoxStyle.Information, "確認")
                End If
            End If
        End If

    End Sub

    Private Sub Tab_09_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles Tab_09.Selecting

        ' Entering page 0 refreshes the basic conditions through put_kihon_jk and then
        ' set_kihon_jk.
        If e.TabPageIndex = 0 Then
            Call put_kihon_jk()
            Call set_kihon_jk()
        End If

        If e.TabPageIndex = 1 Then
            ' With Opt_0104 checked, Cmb_0100 indexes 0, 8 and 9 block page 1. These are the
            ' structure types named in the messages.
            If Opt_0104.Checked Then '防波堤の場合
                If Cmb_0100.SelectedIndex = 0 Then
                    e.Cancel = True
                    MsgBox("重力式防波堤では地盤の固有周期に関する条件は不要です。", MsgBoxStyle.Information, "確認")
                    Exit Sub
                ElseIf Cmb_0100.SelectedIndex = 8 Then
                    e.Cancel = True
                    MsgBox("横桟橋では地盤の固有周期に関する条件は不要です。", MsgBoxStyle.Information, "確認")
                    Exit Sub
                ElseIf Cmb_0100.SelectedIndex = 9 Then
                    e.Cancel = True
                    MsgBox("胸壁防潮堤では地盤の固有周期に関する条件は不要です。", MsgBoxStyle.Information, "確認")
                    Exit Sub
                End If
            End If
            ' Page 1 is also refused whenever Chk_0104 is unchecked, whatever the structure type.
            If Chk_0104.Checked = False Then
                e.Cancel = True
                MsgBox("地盤の固有周期を直接入力する設定になっているため選択できません。", MsgBoxStyle.Information, "確認")
            End If
        End If
    End Sub
End Class
