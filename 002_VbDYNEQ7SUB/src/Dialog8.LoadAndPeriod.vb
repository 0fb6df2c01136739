' Dialog8 loads soil and structure conditions from dfil_F, dinf and the layer arrays into its text
' boxes, its combo box and two two-column grids of layer thickness and shear-wave velocity. Grid
' edits go only into the working copies dmy_tu_F, dmy_tb_F and dmy_cnt_F, which these handlers
' share. The source arrays d_tu_F and d_tb_F are only read here. Chk_0104 switches the screen
' between two states: typed Tb/Tu text boxes, or periods taken from dmy_cal_syuuki. Load, the
' CheckedChanged handler and tab selection each repeat the same show/hide code, so any change to
' that block has to be made in all three places. Btn_0105 rebuilds the first grid from the dsou_F
' layer depths.
Option Strict Off
Option Explicit On

Partial Public Class Dialog8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dialogが開く時に処理する関数
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Dialog8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '透明 
        AeC_GRID1.BorderStyle = Windows.Forms.BorderStyle.None

        'マウスのカーソル動きなし
        AeC_GRID1.AEC_LineMenuFlag = True '行追加削除

        '行数、列数
        AeC_GRID1.Set_GridofRowCount_TxtAll(2)

        ' Columns(0) and Columns(1) are indexed directly, so the Set_GridofRowCount_TxtAll call
        ' above must leave at least two columns.
        AeC_GRID1.Columns(0).HeaderText = "層厚(m)"          '項目名
        AeC_GRID1.Columns(1).HeaderText = "せん断波速度(m/sec)"    '項目名

        AeC_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The header height is fixed and user resizing is turned off, so the 40-pixel headers stay
        ' tall enough for the long velocity caption.
        AeC_GRID1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing ' ユーザーによる変更用止
        AeC_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID1.ColumnHeadersHeight = 40                  '列の高さ

        ' The 90-pixel column width is repeated in the grid width formula below, so changing one
        ' means changing the other.
        For i As Integer = 0 To CInt(AeC_GRID1.ColumnCount) - 1 '列幅
            AeC_GRID1.Columns(i).Width = 90
        Next
        ' The grid has a fixed 100 display rows. The clearing loops later in this file also
        ' hard-code 100, and the data loops index rows directly, so a layer count above 100 would
        ' run past the grid.
        AeC_GRID1.RowCount = 100                            '行数

        For i As Integer = 0 To CInt(AeC_GRID1.RowCount) - 1 '行の高さ
            AeC_GRID1.Rows(i).Height = 20
        Next

        AeC_GRID1.RowHeadersWidth = 60                      '行のヘッダーの幅

        AeC_GRID1.BorderStyle = Windows.Forms.BorderStyle.None

        ' The total width is the row header plus the columns plus 18 pixels of margin. For
        ' example, 60 + 2 × 90 + 18 = 258 pixels.
        AeC_GRID1.Width = AeC_GRID1.RowHeadersWidth + (AeC_GRID1.ColumnCount * 90) + 18         'グリッドの横幅の設定

        ' Both columns are shown with three decimals, the same precision as the "##0.000" values
        ' written into the cells later.
        AeC_GRID1.Set_KetaMoji(0, "#0.000", True)           'コントロールの10進数
        AeC_GRID1.Set_KetaMoji(1, "#0.000", True)           'コントロールの10進数

        AeC_GRID1.AEC_LineNoFlag = True '行番号を行ヘッダーに表示
        AeC_GRID1.AEC_EnterFlg = True '最終セルでEnter→先頭行に移動

        '最初の行を選択状態から外す
        '最初のセルをフォーカス
        Try
            ' Focusing cell (0,0) and then clearing the selection leaves the cursor in place
            ' without a highlighted row. Any exception is swallowed, so a grid with no cells does
            ' not stop the form from loading.
            AeC_GRID1.CurrentCell = AeC_GRID1(0, 0)
            AeC_GRID1.CurrentCell.Selected = False
            AeC_GRID1.CurrentRow.Selected = False
        Catch ex As Exception

        End Try
        ' AEC_RowCount counts filled data rows and is separate from RowCount, which stays at
        ' 100 display rows.
        AeC_GRID1.AEC_RowCount = 0

        '透明 
        AeC_GRID2.BorderStyle = Windows.Forms.BorderStyle.None

        'マウスのカーソル動きなし
        AeC_GRID2.AEC_LineMenuFlag = True '行追加削除

        '行数、列数
        AeC_GRID2.Set_GridofRowCount_TxtAll(2)

        ' The second grid is set up exactly like AeC_GRID1 above. Its edits are copied into
        ' dmy_tb_F instead of dmy_tu_F.
        AeC_GRID2.Columns(0).HeaderText = "層厚(m)"          '項目名
        AeC_GRID2.Columns(1).HeaderText = "せん断波速度(m/sec)"    '項目名

        AeC_GRID2.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing ' ユーザーによる変更用止
        AeC_GRID2.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID2.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID2.ColumnHeadersHeight = 40                  '列の高さ

        For i As Integer = 0 To CInt(AeC_GRID2.ColumnCount) - 1 '列幅
            AeC_GRID2.Columns(i).Width = 90
        Next
        AeC_GRID2.RowCount = 100                            '行数

        For i As Integer = 0 To CInt(AeC_GRID2.RowCount) - 1 '行の高さ
            AeC_GRID2.Rows(i).Height = 20
        Next

        AeC_GRID2.RowHeadersWidth = 60                      '行のヘッダーの幅

        AeC_GRID2.BorderStyle = Windows.Forms.BorderStyle.None

        AeC_GRID2.Width = AeC_GRID2.RowHeadersWidth + (AeC_GRID2.ColumnCount * 90) + 18         'グリッドの横幅の設定


        ' Both columns of the second grid use the same three-decimal format.
        AeC_GRID2.Set_KetaMoji(0, "#0.000", True)           'コントロールの10進数
        AeC_GRID2.Set_KetaMoji(1, "#0.000", True)           'コントロールの10進数

        AeC_GRID2.AEC_LineNoFlag = True '行番号を行ヘッダーに表示
        AeC_GRID2.AEC_EnterFlg = True '最終セルでEnter→先頭行に移動

        '最初の行を選択状態から外す
        '最初のセルをフォーカス
        Try
            ' This is the same focus-and-deselect step as for the first grid, also with errors
            ' ignored.
            AeC_GRID2.CurrentCell = AeC_GRID2(0, 0)
            AeC_GRID2.CurrentCell.Selected = False
            AeC_GRID2.CurrentRow.Selected = False
        Catch ex As Exception

        End Try
        ' The data row count starts at 0 and is set to dcnt_F.tb_ds once the rows are filled
        ' below.
        AeC_GRID2.AEC_RowCount = 0

        '勾配
        Txt_0124.Text = Format(dfil_F.mg2, "###0.000")
        ' 地盤の液状化
        Chk_0103.Checked = (dfil_F.mm <> 0)
        ' Each of the five field groups reads one index of the hl/tgb/tgu/mg/ktg arrays. Index 1
        ' fills 0102–0106, index 0 fills 0107–0111, and below, index 3 fills 0112–0116, index 4
        ' fills 0125–0129 and index 5 fills 0118–0122.
        Txt_0102.Text = Format(dfil_F.hl(1), "###0.000")
        Txt_0103.Text = Format(dfil_F.tgb(1), "###0.000")
        Txt_0104.Text = Format(dfil_F.tgu(1), "###0.000")
        Txt_0105.Text = Format(dfil_F.mg(1), "###0.000")
        Txt_0106.Text = Format(dfil_F.ktg(1), "###0.000")
        Txt_0107.Text = Format(dfil_F.hl(0), "###0.000")
        Txt_0108.Text = Format(dfil_F.tgb(0), "###0.000")
        Txt_0109.Text = Format(dfil_F.tgu(0), "###0.000")
        Txt_0110.Text = Format(dfil_F.mg(0), "###0.000")
        Txt_0111.Text = Format(dfil_F.ktg(0), "###0.000")
        '透水性の大きい砂層
        Txt_0131.Text = Format(dfil_F.sbs, "###0.000")
        '不透水性岩盤・岩着
        Txt_0135.Text = Format(dfil_F.sbg, "###0.000")

        '基礎
        Txt_0132.Text = Format(dinf.sp_bun, "###0")
        ' sp_bun is shown as a whole number with "###0", while the minimum and maximum keep three
        ' decimals.
        Txt_0133.Text = Format(dinf.sp_min, "###0.000")
        Txt_0134.Text = Format(dinf.sp_max, "###0.000")

        '地盤改良（格子状改良）
        Txt_0138.Text = Format(dfil_F.sbs2, "###0.000")
        ' Label31 shows the sbs value followed by "～" as it stands at load time. It is not
        ' refreshed here when Txt_0131 is edited.
        Label31.Text = Format(dfil_F.sbs, "###0.000") + " ～"

        ' Only a value of exactly 1 checks CheckBox2. Chk_0103 above, by contrast, is checked for
        ' any nonzero mm.
        If dfil_F.sbs_sw = 1 Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        ' 地盤の間隙率
        Txt_0137.Text = Format(dfil_F.khg, "###0.000")

        ' 自由地盤
        Txt_0112.Text = Format(dfil_F.hl(3), "###0.000")
        Txt_0113.Text = Format(dfil_F.tgb(3), "###0.000")
        Txt_0114.Text = Format(dfil_F.tgu(3), "###0.000")
        Txt_0115.Text = Format(dfil_F.mg(3), "###0.000")
        Txt_0116.Text = Format(dfil_F.ktg(3), "###0.000")
        ' The jb_k* fields for the free-ground, pile and improvement groups are shown as integers
        ' with no decimals.
        Txt_0117.Text = Format(dfil_F.jb_kc, "###0")
        ' 杭
        Txt_0125.Text = Format(dfil_F.hl(4), "###0.000")
        Txt_0126.Text = Format(dfil_F.tgb(4), "###0.000")
        Txt_0127.Text = Format(dfil_F.tgu(4), "###0.000")
        Txt_0128.Text = Format(dfil_F.mg(4), "###0.000")
        Txt_0129.Text = Format(dfil_F.ktg(4), "###0.000")
        Txt_0130.Text = Format(dfil_F.jb_ks, "###0")
        ' 地盤改良
        Txt_0118.Text = Format(dfil_F.hl(5), "###0.000")
        Txt_0119.Text = Format(dfil_F.tgb(5), "###0.000")
        Txt_0120.Text = Format(dfil_F.tgu(5), "###0.000")
        Txt_0121.Text = Format(dfil_F.mg(5), "###0.000")
        Txt_0122.Text = Format(dfil_F.ktg(5), "###0.000")
        Txt_0123.Text = Format(dfil_F.jb_kt, "###0")

        ' The stored type code and the combo order differ. Codes -1 and 0 both select index 0.
        ' Code 1 selects index 1, or index 2 when ddm_sw is 1. Code 4 selects index 7, and code 7
        ' selects index 5. Any code not listed, such as 5, leaves SelectedIndex unchanged.
        Select Case dfil_F.tp
            Case -1
                Cmb_0100.SelectedIndex = 0
            Case 0
                Cmb_0100.SelectedIndex = 0
            Case 1
                Cmb_0100.SelectedIndex = 1
                If dfil_F.ddm_sw = 1 Then
                    Cmb_0100.SelectedIndex = 2
                End If
            Case 2
                Cmb_0100.SelectedIndex = 3
            Case 3
                Cmb_0100.SelectedIndex = 4
            Case 4
                Cmb_0100.SelectedIndex = 7
            Case 6    '２５横桟橋はコード６扱い
                Cmb_0100.SelectedIndex = 8
            Case 7    '２５突堤はコード７扱い
                Cmb_0100.SelectedIndex = 5
            Case 8    '２５砂詰ケーソンはコード８扱い
                Cmb_0100.SelectedIndex = 6
            Case 9
                Cmb_0100.SelectedIndex = 10
            Case 10
                Cmb_0100.SelectedIndex = 13
            Case 11
                Cmb_0100.SelectedIndex = 12
            Case 12
                Cmb_0100.SelectedIndex = 9
            Case 13
                Cmb_0100.SelectedIndex = 11
            Case 14
                Cmb_0100.SelectedIndex = 14
        End Select

        '' 固有周期
        For i As Integer = 0 To 100 - 1
            ' All 100 rows are blanked before the stored layers are written, so rows past the
            ' layer count show empty cells.
            AeC_GRID1.Rows(i).HeaderCell.Value = ""
            AeC_GRID1.Rows(i).Cells(0).Value = ""
            AeC_GRID1.Rows(i).Cells(1).Value = ""
        Next
        ' The count is reset together with the cells, so the edit handlers read no rows until the
        ' fill below sets the real count.
        AeC_GRID1.AEC_RowCount = 0
        '地下の固有周期
        For i As Integer = 0 To 100 - 1
            AeC_GRID2.Rows(i).HeaderCell.Value = ""
            AeC_GRID2.Rows(i).Cells(0).Value = ""
            AeC_GRID2.Rows(i).Cells(1).Value = ""
        Next
        AeC_GRID2.AEC_RowCount = 0
        ' Each stored layer goes both into the grid and into the working copy that the edit
        ' handlers overwrite. For example, tu_ds = 3 fills rows 0–2 with headers "1" to "3".
        For i As Integer = 0 To dcnt_F.tu_ds - 1
            AeC_GRID1.Rows(i).HeaderCell.Value = CStr(i + 1)
            AeC_GRID1.Rows(i).Cells(0).Value = Format(d_tu_F(i).hl, "##0.000")
            AeC_GRID1.Rows(i).Cells(1).Value = Format(d_tu_F(i).vs, "##0.000")
            dmy_tu_F(i).hl = d_tu_F(i).hl
            dmy_tu_F(i).vs = d_tu_F(i).vs
        Next i
        dmy_cnt_F.tu_ds = dcnt_F.tu_ds
        ' AEC_RowCount bounds the copy loops in the CellEndEdit and tab handlers, so it must match
        ' the number of rows just filled.
        AeC_GRID1.AEC_RowCount = dcnt_F.tu_ds
        '現在のグリッドの状態を保存
        AeC_GRID1.Set_GridofCellEditData()

        '' 地下の固有周期
        For i As Integer = 0 To dcnt_F.tb_ds - 1
            ' The same copy is done for the second grid into dmy_tb_F, bounded by dcnt_F.tb_ds.
            AeC_GRID2.Rows(i).HeaderCell.Value = CStr(i + 1)
            AeC_GRID2.Rows(i).Cells(0).Value = Format(d_tb_F(i).hl, "##0.000")
            AeC_GRID2.Rows(i).Cells(1).Value = Format(d_tb_F(i).vs, "##0.000")
            dmy_tb_F(i).hl = d_tb_F(i).hl
            dmy_tb_F(i).vs = d_tb_F(i).vs
        Next i
        dmy_cnt_F.tb_ds = dcnt_F.tb_ds
        AeC_GRID2.AEC_RowCount = dcnt_F.tb_ds
        '現在のグリッドの状態を保存
        AeC_GRID2.Set_GridofCellEditData()

        ' 地盤の固有周期を直接入力する
        If dfil_F.tg_sw = 1 Then
            ' Setting Checked raises CheckedChanged only when the value actually changes. That
            ' handler is the only code run during load that sets the visibility of GroupBox5 and
            ' GroupBox6.
            Chk_0104.Checked = True
        Else
            Chk_0104.Checked = False
        End If

        ' 地盤の固有周期を直接入力する
        Chk_0104.Checked = (dfil_F.tg_sw <> 0)

        ' The checkbox was checked for any nonzero tg_sw, but this branch runs only for exactly 1.
        ' Any other nonzero value takes the Else path that shows the input boxes.
        If dfil_F.tg_sw = 1 Then
            '標準地マニュアルの記載には地盤の周期はない仮の表示
            Dim dd_F As Double
            Dim dsu_F As Double
            ' dmy_cal_syuuki is called only after both working copies are filled above. Its
            ' element 0 is shown as Tb and element 1 as Tu, each with three decimals and an "s"
            ' suffix.
            dd_F = CDbl(dmy_cal_syuuki(0))

            Lbl_0106.Text = "Tb = " + Format(dd_F, "0.000") + "s"
            Lbl_0108.Text = "Tb = " + Format(dd_F, "0.000") + "s"
            Lbl_0110.Text = "Tb = " + Format(dd_F, "0.000") + "s"
            Lbl_0112.Text = "Tb = " + Format(dd_F, "0.000") + "s"
            Lbl_0114.Text = "Tb = " + Format(dd_F, "0.000") + "s"

            dsu_F = CDbl(dmy_cal_syuuki(1))
            Lbl_0107.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
            Lbl_0109.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
            Lbl_0111.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
            Lbl_0113.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
            Lbl_0115.Text = "Tu = " + Format(dsu_F, "0.000") + "s"

            ' The hidden boxes are the tgb and tgu fields of all five groups: indexes 1, 0, 3, 4
            ' and 5. The labels above them show the computed values instead.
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
            ' When periods are typed in, the labels go back to bare captions and the tgb/tgu boxes
            ' become editable again.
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

    End Sub


    ''' <summary>
    ''' チェックボタンが押された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Chk_0104_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_0104.CheckedChanged

        '地盤条件の画面上での非表示
        If Chk_0104.Checked = True Then
            ' This hide/show block must stay the same as the one in Load and in Tab_01_Selecting.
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

            '標準地マニュアルの記載には地盤の周期はない仮の表示
            Dim dd_F As Double
            Dim dsu_F As Double

            ' The periods are recomputed each time the box is checked, rather than reused from
            ' load.
            dd_F = CDbl(dmy_cal_syuuki(0))
            dsu_F = CDbl(dmy_cal_syuuki(1))

            Lbl_0106.Text = "Tb = " + Format(dd_F, "0.000") + "s"
            Lbl_0108.Text = "Tb = " + Format(dd_F, "0.000") + "s"
            Lbl_0110.Text = "Tb = " + Format(dd_F, "0.000") + "s"
            Lbl_0112.Text = "Tb = " + Format(dd_F, "0.000") + "s"
            Lbl_0114.Text = "Tb = " + Format(dd_F, "0.000") + "s"

            Lbl_0107.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
            Lbl_0109.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
            Lbl_0111.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
            Lbl_0113.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
            Lbl_0115.Text = "Tu = " + Format(dsu_F, "0.000") + "s"

            ' GroupBox5 and GroupBox6 are visible only while the computed-period state is on.
            GroupBox5.Visible = True
            GroupBox6.Visible = True
        Else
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

            GroupBox5.Visible = False
            GroupBox6.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' 固有周期　地盤用　グリッド エディット終了時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub GardeNia_GRID2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles AeC_GRID2.CellEndEdit

        ' EndEdit commits any pending editor text, so the cell values read below include the edit
        ' just finished.
        AeC_GRID2.EndEdit()

        'OKボタンを押すまで Now_cellには保存できないので
        'ダミーのデータで値を保持する
        For i As Integer = 0 To AeC_GRID2.AEC_RowCount - 1
            ' Val returns 0 for blank or non-numeric text, so empty cells are stored as 0. Only
            ' the first AEC_RowCount rows are copied, and later dmy_tb_F entries keep their
            ' old values.
            dmy_tb_F(i).hl = Val(AeC_GRID2.Rows(i).Cells(0).Value)
            dmy_tb_F(i).vs = Val(AeC_GRID2.Rows(i).Cells(1).Value)
        Next i
        ' The count follows AEC_RowCount, so if rows were removed the later dmy_tb_F entries are
        ' kept but no longer counted.
        dmy_cnt_F.tb_ds = CInt(AeC_GRID2.AEC_RowCount)

    End Sub

    ''' <summary>
    ''' 固有周期　構造物用　グリッド エディット終了時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub GardeNia_GRID1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles AeC_GRID1.CellEndEdit

        ' This mirrors the second-grid handler, writing into dmy_tu_F and dmy_cnt_F.tu_ds instead.
        AeC_GRID1.EndEdit()

        'OKボタンを押すまで Now_cellには保存できないので
        'ダミーのデータで値を保持する
        For i As Integer = 0 To AeC_GRID1.AEC_RowCount - 1
            ' Blank or non-numeric cells become 0 through Val, as in the second-grid handler.
            dmy_tu_F(i).hl = Val(AeC_GRID1.Rows(i).Cells(0).Value)
            dmy_tu_F(i).vs = Val(AeC_GRID1.Rows(i).Cells(1).Value)
        Next i
        dmy_cnt_F.tu_ds = CInt(AeC_GRID1.AEC_RowCount)

    End Sub

    ''' <summary>
    ''' 固有周期　タブが押された時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Tab_01_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles Tab_01.Selecting

        Dim dd_F As Double          '地下の固有周期
        Dim dsu_F As Double         '地表の固有周期
        '固有周期タブを押した場合に地盤条件から固有周期を算出する
        If e.TabPageIndex = 0 Then
            ' When computed periods are on, both grids are committed and copied again before
            ' calculating, so an edit still open in a cell is counted.
            If Chk_0104.Checked = True Then

                ' The second grid is committed first, then the first grid. Both copies finish
                ' before dmy_cal_syuuki is called.
                AeC_GRID2.EndEdit()

                'OKボタンを押すまで Now_cellには保存できないので
                'ダミーのデータで値を保持する
                For i As Integer = 0 To AeC_GRID2.AEC_RowCount - 1
                    dmy_tb_F(i).hl = Val(AeC_GRID2.Rows(i).Cells(0).Value)
                    dmy_tb_F(i).vs = Val(AeC_GRID2.Rows(i).Cells(1).Value)
                Next i
                dmy_cnt_F.tb_ds = CInt(AeC_GRID2.AEC_RowCount)

                AeC_GRID1.EndEdit()

                'OKボタンを押すまで Now_cellには保存できないので
                'ダミーのデータで値を保持する
                For i As Integer = 0 To AeC_GRID1.AEC_RowCount - 1
                    dmy_tu_F(i).hl = Val(AeC_GRID1.Rows(i).Cells(0).Value)
                    dmy_tu_F(i).vs = Val(AeC_GRID1.Rows(i).Cells(1).Value)
                Next i
                dmy_cnt_F.tu_ds = CInt(AeC_GRID1.AEC_RowCount)


                '画面上での地盤条件を非表示（計算結果を表示）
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


                ' These are the same two elements used in Load and in the CheckedChanged handler.
                ' They are recalculated on every switch to the period tab.
                dd_F = CDbl(dmy_cal_syuuki(0))
                dsu_F = CDbl(dmy_cal_syuuki(1))

                Lbl_0106.Text = "Tb = " + Format(dd_F, "0.000") + "s"
                Lbl_0108.Text = "Tb = " + Format(dd_F, "0.000") + "s"
                Lbl_0110.Text = "Tb = " + Format(dd_F, "0.000") + "s"
                Lbl_0112.Text = "Tb = " + Format(dd_F, "0.000") + "s"
                Lbl_0114.Text = "Tb = " + Format(dd_F, "0.000") + "s"

                Lbl_0107.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
                Lbl_0109.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
                Lbl_0111.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
                Lbl_0113.Text = "Tu = " + Format(dsu_F, "0.000") + "s"
                Lbl_0115.Text = "Tu = " + Format(dsu_F, "0.000") + "s"

                GroupBox5.Visible = True
                GroupBox6.Visible = True

            Else
                '画面上での地盤条件を復活（入力を可）
                Txt_0103.Visible = True
                ' With typed periods, the tab switch restores the input boxes and bare labels, and
                ' hides GroupBox5 and GroupBox6.
                Txt_0104.Visible = True
                Txt_0108.Visible = True
                Txt_0109.Visible = True
                Txt_0113.Visible = True
                Txt_0114.Visible = True
                Txt_0126.Visible = True
                Txt_0127.Visible = True
                Txt_0119.Visible = True
                Txt_0120.Visible = True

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

                GroupBox5.Visible = False
                GroupBox6.Visible = False
            End If

        End If
        '地盤条件タブを押した場合に、重力式防波堤、横桟橋、胸壁防潮堤、一般構造物の場合は戻す
        If e.TabPageIndex = 1 Then
            '重力式防波堤の場合
            If Cmb_0100.SelectedIndex = 0 Then
                ' Setting e.Cancel keeps the current tab. Combo indexes 0, 8, 9 and 12 are refused
                ' here, and Exit Sub makes sure only one message is shown.
                e.Cancel = True
                MsgBox("重力式防波堤では地盤の固有周期に関する条件は不要です。", vbInformation, "確認")
                Exit Sub
            End If
            '横桟橋の場合
            If Cmb_0100.SelectedIndex = 8 Then
                e.Cancel = True
                MsgBox("横桟橋では地盤の固有周期に関する条件は不要です。", vbInformation, "確認")
                Exit Sub
            End If
            '胸壁防潮堤の場合
            If Cmb_0100.SelectedIndex = 9 Then
                e.Cancel = True
                MsgBox("胸壁防潮堤では地盤の固有周期に関する条件は不要です。", vbInformation, "確認")
                Exit Sub
            End If
            '一般構造物選択だったら
            If Cmb_0100.SelectedIndex = 12 Then
                e.Cancel = True
                MsgBox("一般構造物では地盤の固有周期に関する条件は不要です。", vbInformation, "確認")
                Exit Sub
            End If
            ' Even for the other structure types, this tab can be selected only while Chk_0104 is
            ' checked.
            If Chk_0104.Checked = False Then
                e.Cancel = True
                MsgBox("地盤の固有周期を直接入力する設定になっているため選択できません。", vbInformation, "確認")
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' 固有周期タブの初期化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Btn_0105_Click(sender As Object, e As EventArgs) Handles Btn_0105.Click

        ' The second button, Cancel, is the default, so pressing Enter does not reset the data.
        If MsgBox("固有周期算出用の地盤条件を初期化します", vbOKCancel + vbInformation + vbDefaultButton2, "初期化確認") = vbCancel Then Exit Sub


        ' Layer thicknesses are the differences between consecutive dsou_F hl values, and each
        ' layer takes the upper entry's vs. For example, hl values of 10, 7 and 2 give thicknesses
        ' of 3 and 5. With ds = 1 the loop does not run and the count becomes 0.
        For i As Integer = 0 To dcnt_F.ds - 2
            dmy_tu_F(i).hl = dsou_F(i).hl - dsou_F(i + 1).hl
            dmy_tu_F(i).vs = dsou_F(i).vs
        Next
        dmy_cnt_F.tu_ds = dcnt_F.ds - 1

        ' Only the first grid is cleared and refilled. AeC_GRID2 and dmy_tb_F are left as they
        ' were.
        For i As Integer = 0 To 100 - 1
            AeC_GRID1.Rows(i).HeaderCell.Value = ""
            AeC_GRID1.Rows(i).Cells(0).Value = ""
            AeC_GRID1.Rows(i).Cells(1).Value = ""
        Next
        AeC_GRID1.AEC_RowCount = 0

        '固有周期（地表）グリッドに設定
        For i As Integer = 0 To dmy_cnt_F.tu_ds - 1
            AeC_GRID1.Rows(i).HeaderCell.Value = CStr(i + 1)
            AeC_GRID1.Rows(i).Cells(0).Value = Format(dmy_tu_F(i).hl, "##0.000")
            AeC_GRID1.Rows(i).Cells(1).Value = Format(dmy_tu_F(i).vs, "##0.000")
        Next i
        ' The count must match the rows just written, because the edit handlers copy exactly
        ' AEC_RowCount rows back into dmy_tu_F.
        AeC_GRID1.AEC_RowCount = dmy_cnt_F.tu_ds

        '現在のグリッドの状態を保存
        AeC_GRID1.Set_GridofCellEditData()

    End Sub
End Class
