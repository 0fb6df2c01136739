' Switches the form between its input tabs when a toolbar button is clicked, and fills each tab's
' controls from shared records. Tsb_01_Click first writes back the tab being left, using the put
' routine chosen by tab_no. It then hides every panel, shows the one for the clicked button, loads
' it through a set routine, and records the new tab_no last so the next click knows what to save.
' set_kihon_jk, set_tnami_jk and set_fnavi read module-level records such as dinf, dfil, dcnt,
' d_tu, d_tb and flip, and also change which toolbar buttons and menus are visible or enabled.
' set_fnavi also creates or rewrites EXE_NAME.DAT in the FLIP解析 folder under DYN_PATH.
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These four handlers have empty bodies, and each is wired by its Handles clause to a Txt_020x
    ''' box rather than to the control in its own name.
    ''' </summary>
    Private Sub Txt_0119_TextChanged(sender As Object, e As EventArgs) Handles Txt_0204.TextChanged

    End Sub

    Private Sub Txt_0118_TextChanged(sender As Object, e As EventArgs) Handles Txt_0203.TextChanged

    End Sub

    Private Sub Txt_0104_TextChanged(sender As Object, e As EventArgs) Handles Txt_0202.TextChanged

    End Sub

    Private Sub TextBox31_TextChanged(sender As Object, e As EventArgs) Handles Txt_0201.TextChanged

    End Sub

    ''' <summary>
    ''' Shared click handler for eight toolbar buttons: save the current tab, hide all panels, then
    ''' show, check and load the panel belonging to sender.
    ''' </summary>
    Private Sub Tsb_01_Click(sender As Object, e As EventArgs) Handles Tsb_01.Click, Tsb_02.Click, Tsb_03.Click, Tsb_04.Click, Tsb_05.Click, Tsb_06.Click, Tsb_07.Click, Tsb_09.Click

        ' All buttons are unchecked first, so that only the clicked one ends up checked further
        ' down.
        Tsb_01.Checked = False
        Tsb_02.Checked = False
        Tsb_03.Checked = False
        Tsb_04.Checked = False
        Tsb_05.Checked = False
        Tsb_06.Checked = False
        Tsb_07.Checked = False
        Tsb_09.Checked = False

        ' tab_no still holds the tab being left, because it is only updated at the end of this
        ' handler. Write-back exists only for tab_no 0 to 3, so leaving tabs 4 to 6 saves nothing
        ' here. Tab_09 sets tab_no to 0, so leaving it also runs put_kihon_jk.
        If tab_no = 0 Then put_kihon_jk()

        If tab_no = 1 Then put_dosou_jk()

        If tab_no = 2 Then put_ekijyo_jk()

        If tab_no = 3 Then put_jnami_jk()

        ' Tab_07 is not part of this set; button Tsb_07 drives Tab_08 instead.
        Tab_01.Visible = False
        Tab_02.Visible = False
        Tab_03.Visible = False
        Tab_04.Visible = False
        Tab_05.Visible = False
        Tab_06.Visible = False
        Tab_08.Visible = False
        Tab_09.Visible = False

        If sender Is Tsb_01 Then
            Tab_01.Visible = True
            Tsb_01.Checked = True
            set_kihon_jk()
        End If
        ' Tsb_09 shows its own panel but loads the same fields as Tsb_01 through set_kihon_jk.
        If sender Is Tsb_09 Then
            Tab_09.Visible = True
            Tsb_09.Checked = True
            set_kihon_jk()
        End If
        If sender Is Tsb_02 Then
            Tab_02.Visible = True
            Tsb_02.Checked = True
            set_dosou_jk()
        End If
        If sender Is Tsb_03 Then
            Tab_03.Visible = True
            Tsb_03.Checked = True
            set_ekijyo_jk()
            ' eki_disp runs after set_ekijyo_jk, so it sees the values just loaded.
            eki_disp()
        End If
        If sender Is Tsb_04 Then
            Tab_04.Visible = True
            Tsb_04.Checked = True
            set_jnami_jk()
        End If
        If sender Is Tsb_05 Then
            Tab_05.Visible = True
            Tsb_05.Checked = True
            set_tnami_jk()

            wave_disp(1)
            ospe_disp(1)
            fsp_disp()
        End If

        If sender Is Tsb_06 Then
            ' The folder path is shown before set_fnavi runs, and set_fnavi reads EXE_NAME.DAT
            ' from that same folder.
            Txt_0607.Text = DYN_PATH + "\FLIP解析"
            Lbl_0608.Text = flip.file_name
            set_fnavi()
            Tab_06.Visible = True
            Tsb_06.Checked = True
        End If
        ' Tsb_07 reveals Tab_08, not a Tab_07 panel.
        If sender Is Tsb_07 Then
            Tab_08.Visible = True
            Tsb_07.Checked = True

            ' DataSource is cleared before Items.Clear because a ComboBox's Items cannot be
            ' changed while it is data-bound.
            Cmb_d1501.DataSource = Nothing
            Cmb_d1501.Items.Clear()
            ' The combo lists 1-based numbers of the deki entries whose esw is 0. For example,
            ' cal_ns = 4 with only deki(1).esw = 1 gives the items 1, 3 and 4.
            For i = 0 To dcnt.cal_ns - 1
                If deki(i).esw = 0 Then
                    Cmb_d1501.Items.Add(i + 1)
                End If
            Next
            ' This matches the Integer item 1, which exists only when deki(0).esw is 0; otherwise
            ' no item equals 1.
            Cmb_d1501.SelectedItem = 1

            set_ekijyo_jk()
            eki_disp()
        End If

        ' tab_no is assigned only after loading, so the save step above used the previous tab's
        ' number.
        If sender Is Tsb_01 Then
            tab_no = 0
        End If
        If sender Is Tsb_02 Then
            tab_no = 1
        End If
        If sender Is Tsb_03 Then
            tab_no = 2
        End If
        If sender Is Tsb_04 Then
            tab_no = 3
        End If
        If sender Is Tsb_05 Then
            tab_no = 4
        End If
        If sender Is Tsb_06 Then
            tab_no = 5
        End If
        If sender Is Tsb_07 Then
            tab_no = 6
        End If
        If sender Is Tsb_09 Then
            tab_no = 0
        End If
    End Sub
    ''' <summary>
    ''' Loads the FLIP analysis tab: the executable path and bit setting from EXE_NAME.DAT, then the
    ''' parameter grid from flip and dcnt_F.
    ''' </summary>
    Private Sub set_fnavi()
        Dim file1, buf As String
        Dim ifile As StreamReader
        Dim ofile As StreamWriter

        'EXE_NAME.datファイルを読む
        file1 = Dir(DYN_PATH + "\FLIP解析" + "\EXE_NAME.DAT", FileAttribute.Normal)
        ' Dir returns an empty string when the file does not exist. In that case a file holding
        ' only the placeholder "未設定" is created, so the read below always finds at least one line.
        If Len(file1) = 0 Then
            ofile = My.Computer.FileSystem.OpenTextFileWriter(DYN_PATH + "\FLIP解析" + "\EXE_NAME.DAT", False, System.Text.Encoding.GetEncoding("UTF-8"))

            ofile.WriteLine("未設定")
            Txt_0608.Text = "未設定"

            ofile.Close()
        End If

        ' First line is the executable path, and the optional second line is "32" or another value
        ' for the bit choice.
        ifile = My.Computer.FileSystem.OpenTextFileReader(DYN_PATH + "\FLIP解析" + "\EXE_NAME.DAT", System.Text.Encoding.GetEncoding("UTF-8"))
        buf = ifile.ReadLine

        ' Double quotes are stripped, so a quoted path is shown and later tested without its
        ' quotes.
        Txt_0608.Text = buf.Replace("""", "")

        ' A missing second line defaults to Opt_0600, the same option a "32" line selects. Any
        ' other second line selects Opt_0601.
        If Not ifile.EndOfStream Then
            buf = ifile.ReadLine
            If buf = "32" Then
                Opt_0600.Checked = True
            Else
                Opt_0601.Checked = True
            End If
        Else
            Opt_0600.Checked = True
        End If
        ifile.Close()

        ' A bare file name with no backslash or slash is made absolute under the FLIP解析 folder and written
        ' back, together with the bit setting, so the next read finds a full path. This rewrite
        ' uses UTF-8 without a byte-order mark, while the placeholder file is written with one.
        If Txt_0608.Text.Equals("未設定") = False Then
            If Txt_0608.Text.IndexOf("\") < 0 And Txt_0608.Text.IndexOf("/") < 0 Then
                Txt_0608.Text = DYN_PATH + "\FLIP解析" + "\" + Txt_0608.Text
                ofile = My.Computer.FileSystem.OpenTextFileWriter(DYN_PATH + "\FLIP解析" + "\EXE_NAME.DAT", False, New UTF8Encoding(False))

                ofile.WriteLine(Txt_0608.Text)

                ' Opt_0601 maps back to "64" and anything else to "32", mirroring the read above.
                If Not Opt_0601.Checked Then
                    ofile.WriteLine("32")
                Else
                    ofile.WriteLine("64")
                End If

                ofile.Close()
            End If
        End If
        ' Both path boxes are made read-only and styled as display text; the path is changed only
        ' through EXE_NAME.DAT.
        Txt_0608.ReadOnly = True
        Txt_0608.ForeColor = Color.Blue
        Txt_0608.BackColor = SystemColors.Control
        Txt_0607.ReadOnly = True
        Txt_0607.ForeColor = Color.Blue
        Txt_0607.BackColor = SystemColors.Control

        ' The grid is forced to 100 rows and blanked first, so values from an earlier, longer list
        ' cannot survive.
        AeC_GRID8.RowCount = 100

        For ic = 0 To AeC_GRID8.RowCount - 1
            AeC_GRID8.Rows(ic).HeaderCell.Value = ""
            For jc = 0 To AeC_GRID8.ColumnCount - 1
                AeC_GRID8.Rows(ic).Cells(jc).Value = ""
                AeC_GRID8.Rows(ic).Cells(jc).Style.ForeColor = Color.Black
                AeC_GRID8.Rows(ic).Cells(jc).Style.BackColor = Color.White
            Next
        Next
        AeC_GRID8.EndEdit()

        ' Rows are filled from index 0 and rely on dcnt_F.ds not exceeding the 100 rows created
        ' above. When ds is 0 the grid keeps 100 blank rows.
        If dcnt_F.ds > 0 Then
            For ic = 0 To dcnt_F.ds - 1
                AeC_GRID8.Rows(ic).HeaderCell.Value = CStr(ic + 1)
                AeC_GRID8.Rows(ic).Cells(0).Value = Format(flip.pra1(ic), "##0.000")
                AeC_GRID8.Rows(ic).Cells(1).Value = Format(flip.pra2(ic), "##0.000")
                ' Scientific format: for example, 0.00012 is shown as 1.2000E-04.
                AeC_GRID8.Rows(ic).Cells(2).Value = Format(flip.pra3(ic), "0.0000E+00")
                AeC_GRID8.Rows(ic).Cells(3).Value = Format(flip.pra4(ic), "##0.00")
                AeC_GRID8.Rows(ic).Cells(4).Value = Format(flip.pra5(ic), "##0.0")
                AeC_GRID8.Rows(ic).Cells(5).Value = Format(flip.pra6(ic), "##0.00")
                AeC_GRID8.Rows(ic).Cells(6).Value = Format(flip.pra7(ic), "##0.000")
                AeC_GRID8.Rows(ic).Cells(6).Style.BackColor = Color.PaleTurquoise
            Next
            ' RowCount is cut to ds only after filling, which drops the unused blank rows.
            AeC_GRID8.RowCount = dcnt_F.ds
            AeC_GRID8.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Loads the output-wave tab's seismic coefficients and decides which extra fields and the
    ''' Btn_0504 button appear, based on dfil.tp and dinf.kijyun.
    ''' </summary>
    Private Sub set_tnami_jk()
        ' The two extra coefficient boxes appear only for tp 4 under kijyun 0, and the caption of
        ' the first box changes to match.
        If dfil.tp = 4 And dinf.kijyun = 0 Then
            Txt_0501.Visible = True
            Txt_0502.Visible = True
            Lbl_0501.Visible = True
            Lbl_0502.Visible = True
            Lbl_0500.Text = "土圧計算に用いる震度"
        Else
            Txt_0501.Visible = False
            Txt_0502.Visible = False
            Lbl_0501.Visible = False
            Lbl_0502.Visible = False
            Lbl_0500.Text = "照査用設計震度"
        End If
        Txt_0500.Text = Format(dfil.snd, "##0.000")
        Txt_0501.Text = Format(dfil.snd1, "##0.000")
        Txt_0502.Text = Format(dfil.snd2, "##0.000")
        Txt_0505.Text = Format(dinf.sp_max, "##0")
        ' 300 is filled in only when the box is empty; a value already typed is kept across tab
        ' switches.
        If Txt_0503.Text.Equals("") Then
            Txt_0503.Text = 300
        End If

        ' And binds tighter than Or, so this reads as (kijyun = 0 And tp = 6) Or (kijyun = 0 And
        ' tp = 12).
        If dinf.kijyun = 0 And dfil.tp = 6 Or dinf.kijyun = 0 And dfil.tp = 12 Then
            If dfil.tp = 6 Then
                Btn_0504.Visible = True
                ' Replacing one word with the other keeps the caption matched to tp and is
                ' idempotent. For example, a caption already set for tp 6 contains no "胸壁", so a
                ' repeated call leaves it unchanged.
                Btn_0504.Text = Btn_0504.Text.Replace("胸壁", "横桟橋")
            ElseIf dfil.tp = 12 Then
                Btn_0504.Visible = True
                Btn_0504.Text = Btn_0504.Text.Replace("横桟橋", "胸壁")
            End If
        Else
            Btn_0504.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the basic-conditions tab from dinf, dfil, d_tu and d_tb, and sets the visibility and
    ''' enabling of toolbar buttons and menus for the chosen calculation mode.
    ''' </summary>
    Private Sub set_kihon_jk()
        If dinf.gyaku = 1 Then
            Opt_0108.Text = "基盤面位置-2E波（標準）"
        Else
            Opt_0108.Text = "地表面位置（標準）"
        End If
        Txt_0100.Text = Trim(dinf.gyoumu)
        Txt_0101.Text = Format(dinf.wv_lev, "###0.000")
        Txt_0132.Text = Format(dinf.sp_bun, "###0")
        Txt_0133.Text = Format(dinf.sp_min, "###0.000")
        Txt_0134.Text = Format(dinf.sp_max, "###0.000")
        Txt_0136.Text = Format(0.05, "###0.000")
        Lbl_0101.Text = "：" + Format(dinf.keta, "0") + "桁"
        ToolStripButton4.Visible = True
        ToolStripButton9.Visible = True

        ' keisan 0, 1 and 2 each check one option; any other value leaves the options as they
        ' were.
        If dinf.keisan = 0 Then Opt_0101.Checked = True
        If dinf.keisan = 1 Then Opt_0102.Checked = True
        If dinf.keisan = 2 Then

            Opt_0103.Checked = True
            ToolStripButton4.Visible = False
            ToolStripButton9.Visible = False
        End If

        ' Menus follow Opt_0103 as it is now, so the FLIP mode (keisan 2) shows only the FLIP menu
        ' and hides all the others.
        If Opt_0103.Checked = True Then
            FLIP解析ToolStripMenuItem.Visible = True
            基本条件ToolStripMenuItem.Visible = False
            地盤条件ToolStripMenuItem.Visible = False
            液状化条件ToolStripMenuItem.Visible = False
            液状化予測ToolStripMenuItem.Visible = False
            入力波ToolStripMenuItem.Visible = False
            出力波ToolStripMenuItem.Visible = False
        Else
            FLIP解析ToolStripMenuItem.Visible = False
            基本条件ToolStripMenuItem.Visible = True
            地盤条件ToolStripMenuItem.Visible = True
            液状化条件ToolStripMenuItem.Visible = True
            液状化予測ToolStripMenuItem.Visible = True
            入力波ToolStripMenuItem.Visible = True
            出力波ToolStripMenuItem.Visible = True
        End If

        ' In FLIP mode, Tsb_06 is the only one of Tsb_02 to Tsb_08 left visible; in every other
        ' mode it is the only one hidden.
        If dinf.keisan = 2 Then
            Tsb_02.Visible = False
            Tsb_03.Visible = False
            Tsb_04.Visible = False
            Tsb_05.Visible = False
            Tsb_06.Visible = True
            Tsb_07.Visible = False
            Tsb_08.Visible = False
        Else
            Tsb_02.Visible = True
            Tsb_03.Visible = True
            Tsb_04.Visible = True
            Tsb_05.Visible = True
            Tsb_06.Visible = False
            Tsb_07.Visible = True
            Tsb_08.Visible = True
        End If

        ' dinf.spe is reset to 1 every time this tab is loaded.
        dinf.spe = 1

        ' The liquefaction flag gates the liquefaction tabs Tsb_03 and Tsb_07 and their menus.
        If dinf.eki = 1 Then
            Chk_0101.Checked = True
            Tsb_03.Enabled = True
            Tsb_07.Enabled = True
            液状化条件ToolStripMenuItem.Enabled = True
            液状化予測ToolStripMenuItem.Enabled = True
        Else
            Chk_0101.Checked = False
            Tsb_03.Enabled = False
            Tsb_07.Enabled = False
            液状化条件ToolStripMenuItem.Enabled = False
            液状化予測ToolStripMenuItem.Enabled = False
        End If
        ' dinf.snd is used as an on/off switch here, separate from the numeric dfil.snd shown on
        ' the output-wave tab. It enables Tsb_09 and ToolStripButton9.
        If dinf.snd = 1 Then
            Chk_0102.Checked = True
            ToolStripButton9.Enabled = True
            フィルター処理ToolStripMenuItem.Enabled = True
            照査用震度算出条件ToolStripMenuItem.Enabled = True
            Tsb_09.Enabled = True
        Else
            Chk_0102.Checked = False
            ToolStripButton9.Enabled = False
            フィルター処理ToolStripMenuItem.Enabled = False
            照査用震度算出条件ToolStripMenuItem.Enabled = False
            Tsb_09.Enabled = False
        End If
        If dinf.out_wv = 0 Then
            Opt_0108.Checked = True
        Else
            Opt_0109.Checked = True
        End If
        If dinf.out_wv_type = 0 Then
            Opt_0106.Checked = True
        Else
            Opt_0107.Checked = True
        End If

        If dinf.h_eki = 1 Then
            Chk_0105.Checked = True
        Else
            Chk_0105.Checked = False
        End If

        If dinf.h_eki_F = 1 Then
            Chk_0107.Checked = True
        Else
            Chk_0107.Checked = False
        End If

        ' The liquefaction sub-controls follow the checkbox state just set from dinf.eki.
        Chk_0105.Enabled = Chk_0101.Checked
        Btn_0102.Enabled = Chk_0101.Checked
        液状化条件ToolStripMenuItem.Enabled = Chk_0101.Checked
        液状化予測ToolStripMenuItem.Enabled = Chk_0101.Checked

        If dinf.kijyun = 0 Then
            Opt_0104.Checked = True
        Else
            Opt_0105.Checked = True
        End If

        If dinf.smac_b2 = 0 Then
            Chk_0106.Checked = False
        Else
            Chk_0106.Checked = True
        End If

        ' Marume values 0 to 3 pick the rounding caption; any other value leaves the label
        ' unchanged.
        If dinf.Marume = 0 Then
            Lbl_0102.Text = "：四捨五入"
        End If
        If dinf.Marume = 1 Then
            Lbl_0102.Text = "：五捨五入"
        End If
        If dinf.Marume = 2 Then
            Lbl_0102.Text = "：切り上げ"
        End If
        If dinf.Marume = 3 Then
            Lbl_0102.Text = "：切り捨て"
        End If

        Txt_0124.Text = Format(dfil.mg2, "###0.000")

        If dfil.mm = 0 Then
            Chk_0103.Checked = False
        Else
            Chk_0103.Checked = True
        End If

        ' dfil arrays are indexed by layer set. Index 1 fills Txt_0102 to Txt_0106 and index 0
        ' fills Txt_0107 to Txt_0111, ahead of the sets for indices 3, 4 and 5 further down.
        Txt_0102.Text = Format(dfil.hl(1), "###0.000")
        Txt_0103.Text = Format(dfil.tgb(1), "###0.000")
        Txt_0104.Text = Format(dfil.tgu(1), "###0.000")
        Txt_0105.Text = Format(dfil.mg(1), "###0.000")
        Txt_0106.Text = Format(dfil.ktg(1), "###0.000")

        Txt_0107.Text = Format(dfil.hl(0), "###0.000")
        Txt_0108.Text = Format(dfil.tgb(0), "###0.000")
        Txt_0109.Text = Format(dfil.tgu(0), "###0.000")
        Txt_0110.Text = Format(dfil.mg(0), "###0.000")
        Txt_0111.Text = Format(dfil.ktg(0), "###0.000")
        Txt_0131.Text = Format(dfil.sbs, "###0.000")
        Txt_0135.Text = Format(dfil.sbg, "###0.000")
        Txt_0138.Text = Format(dfil.sbs2, "###0.000")

        Label31.Text = Format(dfil.sbs, "###0.000") + " ～"

        If dfil.sbs_sw = 1 Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        Txt_0137.Text = Format(dfil.khg, "###0.000")

        Txt_0112.Text = Format(dfil.hl(3), "###0.000")
        Txt_0113.Text = Format(dfil.tgb(3), "###0.000")
        Txt_0114.Text = Format(dfil.tgu(3), "###0.000")
        Txt_0115.Text = Format(dfil.mg(3), "###0.000")
        Txt_0116.Text = Format(dfil.ktg(3), "###0.000")
        Txt_0117.Text = Format(dfil.jb_kc, "###0")

        Txt_0125.Text = Format(dfil.hl(4), "###0.000")
        Txt_0126.Text = Format(dfil.tgb(4), "###0.000")
        Txt_0127.Text = Format(dfil.tgu(4), "###0.000")
        Txt_0128.Text = Format(dfil.mg(4), "###0.000")
        Txt_0129.Text = Format(dfil.ktg(4), "###0.000")
        Txt_0130.Text = Format(dfil.jb_ks, "###0")

        Txt_0118.Text = Format(dfil.hl(5), "###0.000")
        Txt_0119.Text = Format(dfil.tgb(5), "###0.000")
        Txt_0120.Text = Format(dfil.tgu(5), "###0.000")
        Txt_0121.Text = Format(dfil.mg(5), "###0.000")
        Txt_0122.Text = Format(dfil.ktg(5), "###0.000")
        Txt_0123.Text = Format(dfil.jb_kt, "###0")

        ' Combo positions do not follow tp in order. For example, tp 4 selects index 7, and tp 1
        ' selects 2 instead of 1 when ddm_sw is 1. A tp value not listed leaves the selection
        ' unchanged.
        If dinf.kijyun = 0 Then
            Select Case dfil.tp
                Case 0
                    Cmb_0100.SelectedIndex = 0
                Case 1
                    Cmb_0100.SelectedIndex = 1

                    If dfil.ddm_sw = 1 Then
                        Cmb_0100.SelectedIndex = 2
                    End If

                Case 2
                    Cmb_0100.SelectedIndex = 3
                Case 3
                    Cmb_0100.SelectedIndex = 4
                Case 4
                    Cmb_0100.SelectedIndex = 7
                Case 6
                    Cmb_0100.SelectedIndex = 8
                Case 7
                    Cmb_0100.SelectedIndex = 5
                Case 8
                    Cmb_0100.SelectedIndex = 6
                Case 9
                    Cmb_0100.SelectedIndex = 10
                Case 12
                    Cmb_0100.SelectedIndex = 9
                Case 13
                    Cmb_0100.SelectedIndex = 11
            End Select
        End If


        If dinf.kijyun = 1 Then
            Select Case dfil.tp2
                Case 0
                    Opt_0110.Checked = True
                Case 1
                    Opt_0111.Checked = True
                Case 2
                    Opt_0112.Checked = True
            End Select
        End If

        ' The first 100 rows of each grid are blanked and the row count zeroed, so fewer layers
        ' than last time leave no stale rows.
        For ic = 0 To 99
            AeC_GRID1.Rows.Item(ic).HeaderCell.Value = ""
            AeC_GRID1.Rows.Item(ic).Cells(0).Value = ""
            AeC_GRID1.Rows.Item(ic).Cells(1).Value = ""
        Next
        AeC_GRID1.AEC_RowCount = 0

        For ic = 0 To 99
            AeC_GRID2.Rows.Item(ic).HeaderCell.Value = ""
            AeC_GRID2.Rows.Item(ic).Cells(0).Value = ""
            AeC_GRID2.Rows.Item(ic).Cells(1).Value = ""
        Next
        AeC_GRID2.AEC_RowCount = 0

        ' tu_ds and tb_ds rows are copied from d_tu and d_tb, and the row count is set to match
        ' before Set_GridofCellEditData runs.
        For ic = 0 To dcnt.tu_ds - 1
            AeC_GRID1.Rows.Item(ic).HeaderCell.Value = CStr(ic + 1)
            AeC_GRID1.Rows.Item(ic).Cells(0).Value = Format(d_tu(ic).hl, "##0.000")
            AeC_GRID1.Rows.Item(ic).Cells(1).Value = Format(d_tu(ic).vs, "##0.000")
        Next

        AeC_GRID1.AEC_RowCount = dcnt.tu_ds
        AeC_GRID1.Set_GridofCellEditData()

        For ic = 0 To dcnt.tb_ds - 1
            AeC_GRID2.Rows.Item(ic).HeaderCell.Value = CStr(ic + 1)
            AeC_GRID2.Rows.Item(ic).Cells(0).Value = Format(d_tb(ic).hl, "##0.000")
            AeC_GRID2.Rows.Item(ic).Cells(1).Value = Format(d_tb(ic).vs, "##0.000")
        Next

        AeC_GRID2.AEC_RowCount = dcnt.tb_ds
        AeC_GRID2.Set_GridofCellEditData()

        If dfil.tg_sw = 1 Then
            Chk_0104.Checked = True
            GroupBox5.Visible = True
            GroupBox6.Visible = True
        Else
            Chk_0104.Checked = False
            GroupBox5.Visible = False
            GroupBox6.Visible = False
        End If

        ' The Integer switch converts to Boolean, so any nonzero tg_sw checks the box.
        Chk_0104.Checked = dfil.tg_sw

        If dfil.tg_sw = 1 Then
            Dim tb As Double
            Dim tu As Double

            ' When periods are computed, cal_syuuki(0) gives Tb and cal_syuuki(1) gives Tu, shown
            ' on all five label pairs. For example, 0.4567 displays as "Tb = 0.457s".
            tb = cal_syuuki(0)
            Lbl_0106.Text = "Tb = " + Format(tb, "0.000") + "s"
            Lbl_0108.Text = "Tb = " + Format(tb, "0.000") + "s"
            Lbl_0110.Text = "Tb = " + Format(tb, "0.000") + "s"
            Lbl_0112.Text = "Tb = " + Format(tb, "0.000") + "s"
            Lbl_0114.Text = "Tb = " + Format(tb, "0.000") + "s"


            tu = cal_syuuki(1)
            Lbl_0107.Text = "Tu = " + Format(tu, "0.000") + "s"
            Lbl_0109.Text = "Tu = " + Format(tu, "0.000") + "s"
            Lbl_0111.Text = "Tu = " + Format(tu, "0.000") + "s"
            Lbl_0113.Text = "Tu = " + Format(tu, "0.000") + "s"
            Lbl_0115.Text = "Tu = " + Format(tu, "0.000") + "s"

            ' With computed periods, the manual tgb and tgu boxes for layer sets 0, 1, 3, 4 and 5
            ' are hidden; the else branch shows them again.
            Txt_0103.Visible = False
            Txt_0104.Visible = False
            Txt_0108.Visible = False
            Txt_0109.Visible = False
            Txt_0113.Visible = False
            Txt_0114.Visible = False

            Txt_0126.Visible = False
            Txt_0127.Visible = False
            Txt_0119.Visible = False
            Txt_0120.Visible = False

        Else
            Lbl_0106.Text = "Tb"
            Lbl_0108.Text = "Tb"
            Lbl_0110.Text = "Tb"
            Lbl_0112.Text = "Tb"
            Lbl_0114.Text = "Tb"
            Lbl_0107.Text = "Tu"
            Lbl_0109.Text = "Tu"
            Lbl_0111.Text = "Tu"
            Lbl_0113.Text = "Tu"
            Lbl_0115.Text = "Tu"

            Txt_0103.Visible = True
            Txt_0104.Visible = True
            Txt_0108.Visible = True
            Txt_0109.Visible = True
            Txt_0113.Visible = True
            Txt_0114.Visible = True

            Txt_0126.Visible = True
            Txt_0127.Visible = True
            Txt_0119.Visible = True
            Txt_0120.Visible = True
        End If

        Dim g As Graphics
        ' In FLIP mode, painting is bracketed by shake_out and flip_in before it and shake_in
        ' after it. FLIP_SW is True only while myPainting_柱状図 runs.
        If dinf.keisan = 2 Then
            shake_out()
            flip_in()
            FLIP_SW = True
            g = Graphics.FromImage(Pic_柱状図.Image)
            myPainting_柱状図(g)
            g.Dispose()
            FLIP_SW = False
            shake_in()
        Else
            g = Graphics.FromImage(Pic_柱状図.Image)
            myPainting_柱状図(g)
            g.Dispose()
        End If

    End Sub
End Class
