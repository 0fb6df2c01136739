' Event handlers for Dialog8 that rebuild a working layer table and its grid, format numeric text
' boxes, sum per-layer ratios, and switch pictures and controls on check boxes. The reset button
' fills dmy_tb_F from dsou_F, sets dmy_cnt_F.tb_ds, then redraws AeC_GRID2 from that table.
' dmy_cal_syuuki reads dmy_tb_F or dmy_tu_F with their counts. The MouseDown and LostFocus
' handlers share the Select_mode flag, so one sets it and the other clears it.
Option Explicit On

Partial Public Class Dialog8
    Inherits System.Windows.Forms.Form

#Region "○ データーテーブル定義"
    '地盤データー


#End Region

    '作成した手付け部のパラメータを初期値に戻す（データーグリッドのみでＯＫ）
    Private Sub Btn_0106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0106.Click
        Dim dmy_rtn, i As Integer

        ' DefaultButton2 makes Cancel the default, so pressing Enter leaves the data untouched.
        dmy_rtn = MsgBox("固有周期算出用の地盤条件を初期化します", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, "初期化確認")
        If dmy_rtn = MsgBoxResult.Cancel Then
            Exit Sub
        Else

            'データー初期化
            For i = 0 To dcnt_F.ds - 2
                ' Each layer thickness is the difference of consecutive hl values, for example
                ' 10.0 and 6.0 give 4.0. The loop stops at ds-2 so that i+1 stays within ds
                ' entries, which leaves ds-1 layers.
                dmy_tb_F(i).hl = dsou_F(i).hl - dsou_F(i + 1).hl
                dmy_tb_F(i).vs = dsou_F(i).vs
            Next
            dmy_cnt_F.tb_ds = dcnt_F.ds - 1


            'データーグリッドをクリア
            For i = 0 To 99
                ' The first 100 rows are blanked so that rows from a longer earlier table do not
                ' remain after the redraw.
                AeC_GRID2.Rows(i).HeaderCell.Value = ""
                AeC_GRID2.Rows(i).Cells(0).Value = ""
                AeC_GRID2.Rows(i).Cells(1).Value = ""
            Next

            AeC_GRID2.AEC_RowCount = 0
            '再表示
            For i = 0 To dmy_cnt_F.tb_ds - 1
                AeC_GRID2.Rows(i).HeaderCell.Value = CStr(i + 1)
                ' With "##0.000", a value of 4 shows as "4.000".
                AeC_GRID2.Rows(i).Cells(0).Value = Format(dmy_tb_F(i).hl, "##0.000")

                AeC_GRID2.Rows(i).Cells(1).Value = Format(dmy_tb_F(i).vs, "##0.000")
            Next
            ' The row count is set only after all rows are written, and it matches the rebuilt
            ' table size.
            AeC_GRID2.AEC_RowCount = dmy_cnt_F.tb_ds

            'データグリッドエディット
            AeC_GRID2.Set_GridofCellEditData()

        End If

    End Sub
    Private Sub Txt_0102_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0102.TextChanged

    End Sub
    Private Sub Txt_0102_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Txt_0102.MouseDown, Txt_0103.MouseDown, Txt_0104.MouseDown, Txt_0105.MouseDown, Txt_0106.MouseDown, Txt_0107.MouseDown, Txt_0108.MouseDown, Txt_0109.MouseDown, Txt_0110.MouseDown, Txt_0111.MouseDown, Txt_0112.MouseDown, Txt_0113.MouseDown, Txt_0114.MouseDown, Txt_0115.MouseDown, Txt_0116.MouseDown, Txt_0117.MouseDown, Txt_0118.MouseDown, Txt_0119.MouseDown, Txt_0120.MouseDown, Txt_0121.MouseDown, Txt_0122.MouseDown, Txt_0123.MouseDown, Txt_0124.MouseDown, Txt_0125.MouseDown, Txt_0126.MouseDown, Txt_0127.MouseDown, Txt_0128.MouseDown, Txt_0129.MouseDown, Txt_0130.MouseDown, Txt_0131.MouseDown, Txt_0132.MouseDown, Txt_0133.MouseDown, Txt_0134.MouseDown, Txt_0135.MouseDown, Txt_0137.MouseDown, Txt_0138.MouseDown

        Dim txt As TextBox
        txt = CType(sender, TextBox)

        ' Select_mode makes only the first click after entry select all the text. Later clicks
        ' place the caret normally until LostFocus clears the flag.
        If Select_mode = False Then
            txt.SelectAll()
            Select_mode = True
        End If
    End Sub

    Private Sub Txt_0102_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_0102.LostFocus, Txt_0103.LostFocus, Txt_0104.LostFocus, Txt_0105.LostFocus, Txt_0106.LostFocus, Txt_0107.LostFocus, Txt_0108.LostFocus, Txt_0109.LostFocus, Txt_0110.LostFocus, Txt_0111.LostFocus, Txt_0112.LostFocus, Txt_0113.LostFocus, Txt_0114.LostFocus, Txt_0115.LostFocus, Txt_0116.LostFocus, Txt_0118.LostFocus, Txt_0119.LostFocus, Txt_0120.LostFocus, Txt_0121.LostFocus, Txt_0122.LostFocus, Txt_0124.LostFocus, Txt_0125.LostFocus, Txt_0126.LostFocus, Txt_0127.LostFocus, Txt_0128.LostFocus, Txt_0129.LostFocus, Txt_0131.LostFocus, Txt_0132.LostFocus, Txt_0133.LostFocus, Txt_0134.LostFocus, Txt_0135.LostFocus, Txt_0137.LostFocus, Txt_0138.LostFocus

        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' Val reads the leading number, so "abc" becomes "0.000" and "2.5" becomes "2.500".
        txt.Text = Format(Val(txt.Text), "0.000")
        Select_mode = False

        ' Label31 is refreshed whenever any listed box loses focus, not only Txt_0131.
        Label31.Text = Txt_0131.Text & " ～"
    End Sub

    Private Sub Tab_01_RegionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_01.RegionChanged

    End Sub

    ''' <summary>
    ''' md = 0 sums over dmy_tb_F using tb_ds, and any other md sums over dmy_tu_F using tu_ds. Each
    ''' term 4*hl/vs goes to funMarume with 0.001 and 0. For example, hl 4 and vs 200 give 0.08. Any
    ''' runtime error jumps to L0 and returns 0.
    ''' </summary>
    Private Function dmy_cal_syuuki(ByVal md As Integer)
        Dim i As Integer
        Dim ans As Double

        On Error GoTo L0

        ans = 0
        If md = 0 Then
            For i = 0 To dmy_cnt_F.tb_ds - 1
                ans = ans + funMarume(4 * dmy_tb_F(i).hl / dmy_tb_F(i).vs, 0.001, 0)
            Next
        Else
            For i = 0 To dmy_cnt_F.tu_ds - 1
                ans = ans + funMarume(4 * dmy_tu_F(i).hl / dmy_tu_F(i).vs, 0.001, 0)
            Next
        End If

        Return (ans)

L0:
        Return (0)

    End Function


    Private Sub Chk_0103_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_0103.CheckedChanged
        Dim mflg As Boolean
        mflg = Chk_0103.Checked

        ' Exactly one of the two pictures is visible, depending on the check state.
        If mflg = False Then
            Pic_防波堤マット有.Visible = False
            Pic_防波堤マット無.Visible = True
        Else
            Pic_防波堤マット無.Visible = False
            Pic_防波堤マット有.Visible = True
        End If


    End Sub


    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Txt_0138 and Label31 are enabled only while CheckBox2 is checked.
        Txt_0138.Enabled = CheckBox2.Checked
        Label31.Enabled = CheckBox2.Checked
    End Sub

    Private Sub Txt_0131_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0131.TextChanged

    End Sub
End Class
