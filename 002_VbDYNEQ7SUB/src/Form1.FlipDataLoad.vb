' Loads a FLIP analysis data file into the form's FLIP-side layer tables, grid and wave settings,
' and computes equivalent N values for layers. Btn_0601_Click picks the file, copies it to a fixed
' working file, and has FLIP_1D_READ parse that copy. FLIP_1D_READ works in several passes that
' each reopen the file and find a keyword line, because later passes need arrays filled by earlier
' ones: material order, then node coordinates, then element-to-node links, then grid rows. After a
' good read, and again from Btn_0602_Click, the code calls shake_out and flip_in, redraws the
' column diagram with FLIP_SW set True, then calls shake_in and shows Dialog11. touka_n reads
' FLIP_SW to decide which range-check switch applies.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes t_nti = (N − 0.019(σv−65)) / (0.0041(σv−65)+1) from nti and jatu. For example, nti
    ''' 20 and jatu 100 give 19.335 / 1.1435 ≈ 16.91. Range checks run only when the switch for the
    ''' current mode is 1: tn_sw when FLIP_SW is False, tn_sw_F when it is True. The computed t_nti
    ''' stays stored even when kekka is set to an error code. A message box is shown only when err
    ''' is True.
    ''' </summary>
    Private Sub touka_n(ByVal no As Integer, ByVal err As Boolean)
        deki(no).t_nti = 0
        deki(no).t_nti = (deki(no).nti - 0.019 * (deki(no).jatu - 65)) / (0.0041 * (deki(no).jatu - 65) + 1)

        If (dinf.tn_sw = 1 And FLIP_SW = False) Or (dinf.tn_sw_F = 1 And FLIP_SW = True) Then
            Dim kk As String
            kk = "No." & Format(no + 1, "")
            ' If σv is outside 0..300, kekka is set to −2 and the N-value range test is skipped.
            If deki(no).jatu < 0 Or deki(no).jatu > 300 Then
                If err = True Then MsgBox(kk & " 有効上載圧エラー、0≦σv≦300 の範囲にありません" & vbCrLf & "等価N値(N)65が算出できません", , "等価N値算出式の範囲外")
                deki(no).kekka = -2
                err = False
                Exit Sub
            End If
            ' A result outside 2..40 sets kekka to −3.
            If deki(no).t_nti < 2 Or deki(no).t_nti > 40 Then
                If err = True Then MsgBox(kk & " 等価N値エラー、2≦(N)65≦40 の範囲にありません" & vbCrLf & "等価N値(N)65が算出できません", , "等価N値算出式の範囲外")
                err = False
                deki(no).kekka = -3
            End If
        End If
    End Sub
    Private Sub Btn_0301_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Dialog15 As New Dialog15
        Dialog15.ShowDialog()
        Dialog15.Dispose()
    End Sub

    ''' <summary>
    ''' Hz_PdfFlag is read from the registry before and after Dialog1. wave_ans_prn and fu_spe_prn
    ''' run again only when the dialog changed that setting.
    ''' </summary>
    Private Sub 結果ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 結果ToolStripMenuItem.Click
        Dim tito As Integer
        tito = CInt(GetSetting("Wdyn_xx3", "Settings", "Hz_PdfFlag", 0))

        Dim form As New Dialog1
        form.ShowDialog()
        form.Dispose()

        Dim titu As Integer
        titu = CInt(GetSetting("Wdyn_xx3", "Settings", "Hz_PdfFlag", 0))

        If tito <> titu Then
            wave_ans_prn()
            fu_spe_prn()
        End If
    End Sub

    Private Sub Btn_0601_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0601.Click
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' Any error from here until the dialog closes jumps to error01, which only restores the
        ' working directory. Errors raised later are not caught here.
        On Error GoTo error01
        OpenFileDialog1.Filter = "FLIP解析ﾃﾞｰﾀ (*.dat; *.d33)|*.dat;*.d33"
        OpenFileDialog1.FileName = "無題"

        Dim pathLen As Integer
        Dim index As Integer
        ' The initial folder comes from the last FLIP file opened (RecentFile5). The loop scans
        ' backward for the last "\" and keeps the text up to and including it. For "C:\A\B\x.dat"
        ' (12 characters) it stops at index 5, so Left(…, 7) gives "C:\A\B\". A path with no "\"
        ' yields an empty folder.
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile5", "") = vbNullString Then
            FLIP_path = DYN_PATH & "\DATA"
        Else
            FLIP_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile5", "")
            pathLen = Len(FLIP_path)
            For index = 0 To pathLen - 1
                If "\" = Mid(FLIP_path, pathLen - index, 1) Then
                    Exit For
                End If
            Next
            FLIP_path = Microsoft.VisualBasic.Left(FLIP_path, pathLen - index)
        End If
        OpenFileDialog1.InitialDirectory = FLIP_path
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        On Error GoTo 0

        ' From here on, FLIP_path holds the chosen file rather than a folder.
        FLIP_path = OpenFileDialog1.FileName
        input_data_F()

        Call SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile5", OpenFileDialog1.FileName)

        F_para1 = 1000
        F_para2 = 10

        Dim sourcefilename As String
        Dim destinationfilename As String
        sourcefilename = FLIP_path
        destinationfilename = DYN_PATH & "\FLIP解析\FLIP_CAL.dat"
        ' The chosen file is copied over the working file FLIP_CAL.dat, and only the copy is
        ' parsed.
        FileCopy(sourcefilename, destinationfilename)

        flip.file_name = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
        Lbl_0608.Text = flip.file_name

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' If parsing fails, FLIP_1D_READ has already shown a message and cleared the grid, so the
        ' drawing and Dialog11 are skipped.
        If FLIP_1D_READ(DYN_PATH & "\FLIP解析\FLIP_CAL.dat") = False Then
            Exit Sub
        End If
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Call savefile("EDT", 1, 0)

        Call shake_out()
        Call flip_in()
        ' FLIP_SW is True only while the column diagram is painted, so code that checks it (such
        ' as touka_n) uses the FLIP switches just for this drawing.
        FLIP_SW = True

        Dim G As Graphics
        G = Graphics.FromImage(Pic_柱状図.Image)

        myPainting_柱状図(G)
        G.Dispose()
        FLIP_SW = False

        Call shake_in()
        Dim Dialog11 As New Dialog11
        Dialog11.ShowDialog()
        Dialog11.Dispose()
        ' Exit Sub keeps the success path from falling into the error01 label.
        Exit Sub

error01:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    ''' <summary>
    ''' Returns True when every pass succeeds. Parsing uses fixed character columns via Mid and Val,
    ''' and the file is read as Shift_JIS. Rows are written into the 100 preset grid rows, so a file
    ''' with more materials causes an index error that is handled at error02.
    ''' </summary>
    Private Function FLIP_1D_READ(ByVal fname As String) As Boolean

        Dim sr As StreamReader
        Dim chr1 As String
        Dim ll(5) As Double

        Dim wstr As String = ""

        Dim tyosaM As Integer
        Dim tyosa_No As Integer

        Dim kagoku As Integer
        kagoku = 0

        Dim reic As Integer

        Dim dataS As Integer
        Dim dataN As Integer
        Dim dataE As Integer

        AeC_GRID8.RowCount = 100
        For i = 0 To AeC_GRID8.RowCount - 1
            AeC_GRID8.Rows(i).HeaderCell.Value = ""
            For j = 0 To AeC_GRID8.ColumnCount - 1
                AeC_GRID8.Rows(i).Cells(j).Value = ""
                AeC_GRID8.Rows(i).Cells(j).Style.ForeColor = Color.Black
                AeC_GRID8.Rows(i).Cells(j).Style.BackColor = Color.White
            Next j
        Next
        AeC_GRID8.EndEdit()

        '時系列のHIST数 読込み

        On Error GoTo error02
        ' The first loop skips to the first line starting with HIST. The second loop looks for the
        ' next HIST line and reads columns 11–20 as tyosaM, the count of output definitions.
        sr = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))
        Do Until sr.EndOfStream
            wstr = sr.ReadLine

            chr1 = Mid(wstr, 1, 4)
            If chr1 = "HIST" Then
                Exit Do
            End If
        Loop
        Do Until sr.EndOfStream
            wstr = sr.ReadLine

            chr1 = Mid(wstr, 1, 4)
            If chr1 = "HIST" Then

                tyosaM = Val(Mid(wstr, 11, 10))

                If tyosaM < 1 Then
                    MsgBox("FLIP解析ﾌｧｲﾙの出力情報が定義されていません。読み込みを中断します。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
                    sr.Close()
                    Return False
                Else
                    Exit Do
                End If
            End If
        Loop
        sr.Close()

        sr = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))
        Do Until sr.EndOfStream
            wstr = sr.ReadLine

            chr1 = Mid(wstr, 1, 8)
            If chr1 = "# for 24" Then
                ' At most tyosaM lines after "# for 24" are read. The search succeeds at the first
                ' line whose columns 11–15 equal 3. If none of the tyosaM lines match, the read is
                ' aborted.
                For reic = 0 To tyosaM 'No.　入力
                    If reic = tyosaM Then
                        MsgBox("FLIP解析ﾌｧｲﾙの加速度出力位置情報が定義されていません。読み込みを中断します。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
                        sr.Close()
                        Return False
                    End If
                    wstr = sr.ReadLine
                    If Val(Mid(wstr, 11, 5)) = 3 Then
                        Exit For
                    End If
                Next reic
                Exit Do
            End If
        Loop
        sr.Close()

        '地表面加速度データ　要素No.　に対するMATE

        sr = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))
        Do Until sr.EndOfStream
            wstr = sr.ReadLine

            chr1 = Mid(wstr, 1, 4)
            If chr1 = "MATE" Then
                Exit Do
            End If
        Loop

        Dim ELEM(200) As Integer
        Dim SNode(200), NNode(200), ENode(200), KENo(200) As Double

        Dim HNo As Integer

        kagoku = 0
        tyosa_No = 0
        ' Each material block starts with a line giving the material number (columns 1–5) and its
        ' type (columns 6–10). Type 7 is the last block and has one data line; its rs is its value
        ' ×9.8, rounded to one decimal, minus 10. Other blocks span five lines, with rs taken from
        ' the third line; for example, 1.8 gives 17.64, formatted to 17.6. tyosa_No ends as the
        ' number of blocks, and ELEM keeps the material numbers in file order.
        Do Until sr.EndOfStream
            wstr = sr.ReadLine
            dataS = Val(Mid(wstr, 1, 5))
            dataE = Val(Mid(wstr, 6, 5))

            ELEM(kagoku) = dataS

            If dataE = 7 Then '設問
                wstr = sr.ReadLine
                dsou_F(kagoku).rs = Val(Format((Val(Mid(wstr, 21, 10)) * 9.8), "0.0")) - 10

                kagoku = kagoku + 1
                tyosa_No = kagoku
                Exit Do
            Else
                wstr = sr.ReadLine
                wstr = sr.ReadLine
                KENo(kagoku) = Val(Mid(wstr, 1, 10))
                dsou_F(kagoku).rs = Val(Format((KENo(kagoku) * 9.8), "0.0"))
                wstr = sr.ReadLine
                wstr = sr.ReadLine
                kagoku = kagoku + 1
            End If

        Loop
        sr.Close()

        sr = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))
        Do Until sr.EndOfStream
            '点のデータ入力　No.　X、Y
            wstr = sr.ReadLine
            chr1 = Mid(wstr, 1, 4)
            If chr1 = "COOR" Then

                ' COOR lines store X (columns 11–20) and Y (columns 21–30) by node number until a
                ' line with blank columns 1–5. kagoku is left holding the last node number read.
                Do Until sr.EndOfStream '設問
                    wstr = sr.ReadLine
                    chr1 = Mid(wstr, 1, 5)

                    If chr1 = "" Then
                        Exit Do
                    End If
                    kagoku = Val(chr1)
                    SNode(kagoku) = Val(Mid(wstr, 11, 10))
                    ENode(kagoku) = Val(Mid(wstr, 21, 10))
                Loop
                Exit Do
            End If
        Loop
        sr.Close()

        If dinf.dsou_F = 0 Then
            dcnt_F.ns = 0
        End If

        ' The first half of the node Y values is copied to mslv_F. For example, a last node of 40
        ' copies ENode(1..20) into mslv_F(0..19) and sets dsou_cnt_F to 20.
        For i = 0 To (kagoku * 0.5 - 1)
            mslv_F(i) = ENode(i + 1)
        Next
        dsou_cnt_F = kagoku * 0.5

        sr = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))

        '要素No.に対するNode
        '# のとき下段のデータ１，２

        Do Until sr.EndOfStream
            wstr = sr.ReadLine
            chr1 = Mid(wstr, 1, 4)
            If chr1 = "ELEM" Then
                Exit Do
            End If
        Loop

        ' Lines are read in ELEM order. When a line's material equals the next expected material
        ' ELEM(kagoku−1), that layer's hl is set to the Y of the line's node (columns 11–15) and
        ' its sb counter restarts. Every line of the current material then adds 1 to that layer's
        ' sb. The loop stops at the first line of the last material.
        kagoku = 1
        Do Until sr.EndOfStream
            wstr = sr.ReadLine
            If Mid(wstr, 1, 1) <> "#" Then
                dataS = Val(Mid(wstr, 1, 5))
                dataE = Val(Mid(wstr, 6, 5))
                dataN = Val(Mid(wstr, 11, 5))

                If dataE = ELEM(kagoku - 1) Then
                    NNode(kagoku) = ENode(dataN)
                    dsou_F(kagoku - 1).hl = NNode(kagoku)
                    dsou_F(kagoku - 1).sb = 0
                    kagoku = kagoku + 1
                    HNo = dataE
                End If
                If HNo = dataE Then
                    dsou_F(kagoku - 2).sb = dsou_F(kagoku - 2).sb + 1
                End If

                If dataE = ELEM(tyosa_No - 1) Then
                    Exit Do
                End If
            Else
                wstr = sr.ReadLine
                dataS = Val(Mid(wstr, 1, 5))
                dataE = Val(Mid(wstr, 6, 5))
                dataN = Val(Mid(wstr, 11, 5))

                detc_F.wl = ENode(dataN)
            End If
        Loop
        sr.Close()

        '地表面のMATE
        sr = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))
        Do Until sr.EndOfStream
            wstr = sr.ReadLine
            chr1 = Mid(wstr, 1, 4)
            If chr1 = "MATE" Then
                Exit Do
            End If
        Loop

        ' The second MATE header is skipped to, so this pass reads the material blocks found after
        ' it.
        Do Until sr.EndOfStream
            wstr = sr.ReadLine
            chr1 = Mid(wstr, 1, 4)
            If chr1 = "MATE" Then
                Exit Do
            End If
        Loop

        kagoku = 0
        tyosa_No = 0
        Do Until sr.EndOfStream
            wstr = sr.ReadLine

            dataS = Val(Mid(wstr, 1, 5))
            dataE = Val(Mid(wstr, 6, 5))
            ELEM(kagoku) = dataS

            If dataE = 7 Then '設問
                wstr = sr.ReadLine
                ll(0) = Val(Mid(wstr, 1, 10))
                ll(1) = Val(Mid(wstr, 11, 10))
                ll(2) = Val(Mid(wstr, 21, 10))
                dsou_F(kagoku).ra = Val(Format((ll(2) * 9.8), "0.0"))

                AeC_GRID8.Rows(kagoku).HeaderCell.Value = CStr(kagoku + 1)
                AeC_GRID8.Rows(kagoku).Cells(0).Value = Format(NNode(kagoku + 1), "##0.000") '標高
                AeC_GRID8.Rows(kagoku).Cells(1).Value = "0.000" 'gal あとから
                AeC_GRID8.Rows(kagoku).Cells(2).Value = "0.0000E+00" 't
                AeC_GRID8.Rows(kagoku).Cells(3).Value = Format(ll(2), "##0.00") 'a(m/s2)
                AeC_GRID8.Rows(kagoku).Cells(4).Value = "0.0" 'a/g
                AeC_GRID8.Rows(kagoku).Cells(5).Value = "0.00" '欠測
                AeC_GRID8.Rows(kagoku).Cells(6).Value = Format(ll(1), "##0.000") '(m/s)
                AeC_GRID8.Rows(kagoku).Cells(6).Style.BackColor = Color.PaleTurquoise
                dsou_F(kagoku).vs = ll(1)

                kagoku = kagoku + 1
                tyosa_No = kagoku

                Exit Do
            Else

                wstr = sr.ReadLine
                ll(0) = Val(Mid(wstr, 1, 10))
                ll(1) = Val(Mid(wstr, 11, 10))
                wstr = sr.ReadLine
                ll(2) = Val(Mid(wstr, 1, 10))

                dsou_F(kagoku).ra = Val(Format((ll(2) * 9.8), "0.0"))

                wstr = sr.ReadLine
                wstr = sr.ReadLine
                ll(3) = Val(Mid(wstr, 1, 10))
                ll(4) = Val(Mid(wstr, 11, 10))
                ll(5) = 0
                dsou_F(kagoku).vs = ll(5)

                AeC_GRID8.Rows(kagoku).HeaderCell.Value = CStr(kagoku + 1)
                AeC_GRID8.Rows(kagoku).Cells(0).Value = Format(NNode(kagoku + 1), "##0.000") '標高
                AeC_GRID8.Rows(kagoku).Cells(1).Value = Format(ll(0), "##0.000") 'gal あとから
                AeC_GRID8.Rows(kagoku).Cells(2).Value = Format(ll(1), "0.0000E+00") 't
                AeC_GRID8.Rows(kagoku).Cells(3).Value = Format(ll(2), "##0.00") 'a(m/s2)
                AeC_GRID8.Rows(kagoku).Cells(4).Value = Format(ll(3), "##0.0") 'a/g
                AeC_GRID8.Rows(kagoku).Cells(5).Value = Format(ll(4), "##0.00") '欠測
                AeC_GRID8.Rows(kagoku).Cells(6).Value = Format(ll(5), "##0.000") '(m/s)
                AeC_GRID8.Rows(kagoku).Cells(6).Style.BackColor = Color.PaleTurquoise

                kagoku = kagoku + 1
            End If
        Loop
        ' The grid is cut to the number of material rows, and dcnt_F.ds records that count for the
        ' pra arrays below.
        AeC_GRID8.RowCount = kagoku
        AeC_GRID8.Refresh()
        dcnt_F.ds = kagoku
        sr.Close()

        sr = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))
        Do Until sr.EndOfStream
            wstr = sr.ReadLine

            chr1 = Mid(wstr, 1, 10)
            If chr1 = "#---ACCMAX" Then
                Exit Do
            End If
        Loop

        Dim GAL_SW As Boolean
        ' Only the exact long ACCMAX header counts as having the extra line that holds
        ' FLIP_WAVE(1) and FLIP_WAVE(2); otherwise both are 0. FLIP_WAVE(0) is the next line's
        ' first field ×100, so 3.5 becomes 350.
        If wstr = "#---ACCMAX-----ACCFA-NWRI------TMST------TMED-IFSW" Then
            GAL_SW = True
        Else
            GAL_SW = False
        End If
        wstr = sr.ReadLine

        FLIP_WAVE(0) = Val(Mid(wstr, 1, 10)) * 100
        If GAL_SW = True Then
            wstr = sr.ReadLine
            wstr = sr.ReadLine
            FLIP_WAVE(1) = Val(Mid(wstr, 1, 5))
            FLIP_WAVE(2) = Val(Mid(wstr, 6, 10))
        Else
            FLIP_WAVE(1) = 0
            FLIP_WAVE(2) = 0
        End If

        sr.Close()
        sr = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))
        Do Until sr.EndOfStream
            wstr = sr.ReadLine
            chr1 = Mid(wstr, 1, 8)
            If chr1 = "# for 24" Then '下からData部に入る
                Exit Do
            End If
        Loop
        ' The search is for the first line whose columns 11–15 equal 3 and columns 16–20 equal 1.
        ' Its node number (columns 1–10) gives the wave input elevation. If no line matches, dataS
        ' keeps the value from the last line read.
        Do Until sr.EndOfStream
            wstr = sr.ReadLine

            dataS = Val(Mid(wstr, 1, 10))
            dataN = Val(Mid(wstr, 11, 5))
            dataE = Val(Mid(wstr, 16, 5))

            If dataN = 3 And dataE = 1 Then
                Exit Do
            End If
        Loop
        sr.Close()

        dinf.wv_lev_F = ENode(dataS)
        Lbl_0609.Text = "標高：" & Format(dinf.wv_lev_F, "0.000") & "m"

        ReDim flip.pra1(dcnt_F.ds)
        ReDim flip.pra2(dcnt_F.ds)
        ReDim flip.pra3(dcnt_F.ds)
        ReDim flip.pra4(dcnt_F.ds)
        ReDim flip.pra5(dcnt_F.ds)
        ReDim flip.pra6(dcnt_F.ds)
        ReDim flip.pra7(dcnt_F.ds)

        ' The pra arrays are filled from the grid's display strings, so they hold the formatted,
        ' rounded values rather than the raw file numbers.
        For i = 0 To dcnt_F.ds - 1
            flip.pra1(i) = Val(AeC_GRID8.Rows(i).Cells(0).Value)
            flip.pra2(i) = Val(AeC_GRID8.Rows(i).Cells(1).Value)
            flip.pra3(i) = Val(AeC_GRID8.Rows(i).Cells(2).Value)
            flip.pra4(i) = Val(AeC_GRID8.Rows(i).Cells(3).Value)
            flip.pra5(i) = Val(AeC_GRID8.Rows(i).Cells(4).Value)
            flip.pra6(i) = Val(AeC_GRID8.Rows(i).Cells(5).Value)
            flip.pra7(i) = Val(AeC_GRID8.Rows(i).Cells(6).Value)
        Next
        Return True

' On any read error, the function returns False, closes the open reader, calls input_data_F and
' restores a blank 100-row grid, as at the start of the function.
error02:
        MsgBox("FLIP解析ファイルの読込みに失敗しました。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        FLIP_1D_READ = False
        If sr IsNot Nothing Then
            sr.Close()
        End If
        input_data_F()
        AeC_GRID8.RowCount = 100
        For i = 0 To AeC_GRID8.RowCount - 1
            AeC_GRID8.Rows(i).HeaderCell.Value = ""
            For j = 0 To AeC_GRID8.ColumnCount - 1
                AeC_GRID8.Rows(i).Cells(j).Value = ""
                AeC_GRID8.Rows(i).Cells(j).Style.ForeColor = Color.Black
                AeC_GRID8.Rows(i).Cells(j).Style.BackColor = Color.White
            Next
        Next
        AeC_GRID8.EndEdit()
    End Function

    ''' <summary>
    ''' Repeats the drawing and Dialog11 steps of Btn_0601_Click using the FLIP data already loaded,
    ''' without reading the file again.
    ''' </summary>
    Private Sub Btn_0602_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0602.Click

        Call shake_out()
        Call flip_in()
        FLIP_SW = True

        Dim G As Graphics
        G = Graphics.FromImage(Pic_柱状図.Image)

        myPainting_柱状図(G)
        G.Dispose()

        FLIP_SW = False

        Call shake_in()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim Dialog11 As New Dialog11
        Dialog11.ShowDialog()
        Dialog11.Dispose()

    End Sub

    ''' <summary>
    ''' Shows Dialog13 modally and disposes of it once it closes.
    ''' </summary>
    Private Sub Btn_0603_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0603.Click
        Dim Dialog13 As New Dialog13
        Dialog13.ShowDialog()
        Dialog13.Dispose()
    End Sub
End Class
