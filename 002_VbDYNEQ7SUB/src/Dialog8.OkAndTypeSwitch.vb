' Dialog8 collects ground and structure settings for one of fifteen structure types chosen in
' Cmb_0100, checks them, and copies them into the shared records dfil_F, dinf, d_tu_F, d_tb_F and
' dcnt_F. Changing the combo selection shows only the group boxes, pictures and input boxes for
' that type. OK first runs the checks and returns without closing if one fails. It then copies the
' values, turns the combo index into the type code dfil_F.tp, and relabels Form1 for that type.
' Cancel closes the dialog without writing any shared field.
Partial Public Class Dialog8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every early Exit Sub comes before the first shared field is written, so a failed check
    ''' leaves all shared values as they were and keeps the dialog open. Val turns blank or
    ''' non-numeric text into 0, so a threshold of 0.0001 also catches empty boxes.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Indices 8 and 9 need the structure period in Txt_0131, and also the range value in
        ' Txt_0138 when CheckBox2 is ticked. Because of the ElseIf, the grid check below only runs
        ' for other indices above 0 with Chk_0104 ticked. Index 0 skips both checks.
        If Cmb_0100.SelectedIndex = 8 Or Cmb_0100.SelectedIndex = 9 Then
            '横桟橋・胸壁
            If Val(Txt_0131.Text) < 0.0001 Then
                MsgBox("構造物の固有周期が未設定です。", vbExclamation, "注意")
                Exit Sub
            End If
            If CheckBox2.Checked = True And Val(Txt_0138.Text) < 0.0001 Then
                MsgBox("構造物の固有周期範囲が未設定です。", vbExclamation, "注意")
                Exit Sub
            End If
        ElseIf Cmb_0100.SelectedIndex > 0 And Chk_0104.Checked = True Then

            ' sw goes False if any row in either grid has a second-column value under 0.0001. Both
            ' grids are scanned in full before the single message is shown.
            Dim sw As Boolean = True

            AeC_GRID1.EndEdit()
            For i = 0 To AeC_GRID1.AEC_RowCount - 1
                If Val(AeC_GRID1.Rows(i).Cells(1).Value) < 0.0001 Then
                    sw = False
                End If
            Next

            AeC_GRID2.EndEdit()
            For i = 0 To AeC_GRID2.AEC_RowCount - 1
                If Val(AeC_GRID2.Rows(i).Cells(1).Value) < 0.0001 Then
                    sw = False
                End If
            Next

            If sw = False Then
                MsgBox("地盤の固有周期に誤りがあります。", vbExclamation, "注意")
                Exit Sub
            End If

        End If

        '-----------------------------------------------------------------------------------------

        dfil_F.mg2 = Val(Txt_0124.Text)

        ' Chk_0103 is stored as the integer flag 0 or 1, not as a Boolean.
        If Chk_0103.Checked = False Then
            dfil_F.mm = 0
        Else
            dfil_F.mm = 1
        End If

        ' Slot 1 is filled from Txt_0102 to Txt_0106. Slots 0, 3, 4 and 5 each take their own
        ' block of five boxes below. Each block's last value goes into ktg for that slot.
        dfil_F.hl(1) = Val(Txt_0102.Text)
        dfil_F.tgb(1) = Val(Txt_0103.Text)
        dfil_F.tgu(1) = Val(Txt_0104.Text)
        dfil_F.mg(1) = Val(Txt_0105.Text)
        dfil_F.ktg(1) = Val(Txt_0106.Text)

        ' A ktg value below 0.0001, such as a blank box or "0", is replaced with 1.0. The text box
        ' is rewritten to "1.000" so it shows the value that was actually stored. Unlike the
        ' checks above, this warns and continues instead of exiting.
        If dfil_F.ktg(1) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & "低減しない場合はas=1.000とします。" & vbCrLf & "入力値0.000を1.000に変更しました。", vbExclamation, "注意")
            dfil_F.ktg(1) = 1.0#
            Txt_0106.Text = Format("1.000", "")
        End If

        dfil_F.hl(0) = Val(Txt_0107.Text)
        dfil_F.tgb(0) = Val(Txt_0108.Text)
        dfil_F.tgu(0) = Val(Txt_0109.Text)
        dfil_F.mg(0) = Val(Txt_0110.Text)
        dfil_F.ktg(0) = Val(Txt_0111.Text)

        If dfil_F.ktg(0) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & "低減しない場合はas=1.000とします。" & vbCrLf & "入力値0.000を1.000に変更しました。", vbExclamation, "注意")
            dfil_F.ktg(0) = 1.0#
            Txt_0111.Text = Format("1.000", "")
        End If

        ' Txt_0131 is stored twice, in sbs and in sbs1. CInt rounds the Val result to the nearest
        ' whole number with ties to even, so "2.5" gives 2 and "3.5" gives 4. A value too large
        ' for Integer throws an overflow.
        dfil_F.sbs = Val(Txt_0131.Text)
        dfil_F.sbg = Val(Txt_0135.Text)
        dinf.sp_bun = CInt(Val(Txt_0132.Text))
        dinf.sp_min = Val(Txt_0133.Text)
        dinf.sp_max = Val(Txt_0134.Text)

        dfil_F.sbs1 = Val(Txt_0131.Text)
        dfil_F.sbs2 = Val(Txt_0138.Text)
        ' sbs_sw records CheckBox2 as 1 or 0. sbs2 is stored whatever the box's state.
        If CheckBox2.Checked = True Then
            dfil_F.sbs_sw = 1
        Else
            dfil_F.sbs_sw = 0
        End If

        dfil_F.khg = Val(Txt_0137.Text)

        dfil_F.hl(3) = Val(Txt_0112.Text)                                       '追加（矢板)
        dfil_F.tgb(3) = Val(Txt_0113.Text)                                      '追加
        dfil_F.tgu(3) = Val(Txt_0114.Text)                                      '追加
        dfil_F.mg(3) = Val(Txt_0115.Text)                                       '追加
        dfil_F.ktg(3) = Val(Txt_0116.Text)                                      '追加
        ' jb_kc is read together with slot 3 but is not a slot field. jb_ks and jb_kt are placed
        ' the same way beside slots 4 and 5.
        dfil_F.jb_kc = Val(Txt_0117.Text)

        If dfil_F.ktg(3) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & "低減しない場合はas=1.000とします。" & vbCrLf & "入力値0.000を1.000に変更しました。", vbExclamation, "注意")
            dfil_F.ktg(3) = 1.0#
            Txt_0116.Text = Format("1.000", "")
        End If

        dfil_F.hl(4) = Val(Txt_0125.Text)                                       '追加（矢板)
        dfil_F.tgb(4) = Val(Txt_0126.Text)                                      '追加
        dfil_F.tgu(4) = Val(Txt_0127.Text)                                      '追加
        dfil_F.mg(4) = Val(Txt_0128.Text)                                       '追加
        dfil_F.ktg(4) = Val(Txt_0129.Text)                                      '追加
        dfil_F.jb_ks = Val(Txt_0130.Text)                                       '追加（前面設計水深（m））

        If dfil_F.ktg(4) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & "低減しない場合はas=1.000とします。" & vbCrLf & "入力値0.000を1.000に変更しました。", vbExclamation, "注意")
            dfil_F.ktg(4) = 1.0#
            Txt_0129.Text = Format("1.000", "")
        End If

        dfil_F.hl(5) = Val(Txt_0118.Text)                                       '追加（矢板)
        dfil_F.tgb(5) = Val(Txt_0119.Text)                                      '追加
        dfil_F.tgu(5) = Val(Txt_0120.Text)                                      '追加
        dfil_F.mg(5) = Val(Txt_0121.Text)                                       '追加
        dfil_F.ktg(5) = Val(Txt_0122.Text)                                      '追加
        dfil_F.jb_kt = Val(Txt_0123.Text)                                       '追加（改良地盤位置（深さ）)

        If dfil_F.ktg(5) < 0.0001 Then
            MsgBox("地盤改良による低減係数(as)は0.001以上の値です。" & vbCrLf & "低減しない場合はas=1.000とします。" & vbCrLf & "入力値0.000を1.000に変更しました。", vbExclamation, "注意")
            dfil_F.ktg(5) = 1.0#
            Txt_0122.Text = Format("1.000", "")
        End If

        ' ddm_sw is cleared here so that only index 2 sets it. Without the reset, a 1 from an
        ' earlier OK on index 2 would carry over to other types.
        dfil_F.ddm_sw = 0

        ' The mapping is not in order: 0→0, 1→1, 2→1 with ddm_sw=1, 3→2, 4→3, 5→7, 6→8, 7→4, 8→6,
        ' 9→12, 10→9, 11→13, 12→11, 13→10, 14→14. No index gives 5. If no item is selected
        ' (SelectedIndex -1), tp keeps its previous value.
        If Cmb_0100.SelectedIndex = 0 Then dfil_F.tp = 0
        If Cmb_0100.SelectedIndex = 1 Then dfil_F.tp = 1
        If Cmb_0100.SelectedIndex = 2 Then
            dfil_F.tp = 1
            dfil_F.ddm_sw = 1
        End If
        If Cmb_0100.SelectedIndex = 3 Then dfil_F.tp = 2
        If Cmb_0100.SelectedIndex = 4 Then dfil_F.tp = 3

        If Cmb_0100.SelectedIndex = 7 Then dfil_F.tp = 4
        If Cmb_0100.SelectedIndex = 8 Then dfil_F.tp = 6
        If Cmb_0100.SelectedIndex = 5 Then dfil_F.tp = 7
        If Cmb_0100.SelectedIndex = 6 Then dfil_F.tp = 8
        If Cmb_0100.SelectedIndex = 10 Then dfil_F.tp = 9

        If Cmb_0100.SelectedIndex = 9 Then dfil_F.tp = 12
        If Cmb_0100.SelectedIndex = 11 Then dfil_F.tp = 13
        If Cmb_0100.SelectedIndex = 12 Then dfil_F.tp = 11
        If Cmb_0100.SelectedIndex = 13 Then dfil_F.tp = 10
        If Cmb_0100.SelectedIndex = 14 Then dfil_F.tp = 14

        ' Grid rows are copied from position 0: column 0 goes to hl and column 1 to vs. The row
        ' count is stored in tu_ds, and later in tb_ds for the second grid, so readers know how
        ' many entries are current. Entries past that count keep older values. The target arrays
        ' must hold at least as many entries as the grid has rows. The grids are copied whether or
        ' not Chk_0104 is ticked; tg_sw only records the tick.
        AeC_GRID1.EndEdit()
        For i = 0 To AeC_GRID1.AEC_RowCount - 1
            d_tu_F(i).hl = Val(AeC_GRID1.Rows(i).Cells(0).Value)
            d_tu_F(i).vs = Val(AeC_GRID1.Rows(i).Cells(1).Value)
        Next
        dcnt_F.tu_ds = AeC_GRID1.AEC_RowCount

        AeC_GRID2.EndEdit()
        For i = 0 To AeC_GRID2.AEC_RowCount - 1
            d_tb_F(i).hl = Val(AeC_GRID2.Rows(i).Cells(0).Value)
            d_tb_F(i).vs = Val(AeC_GRID2.Rows(i).Cells(1).Value)
        Next
        dcnt_F.tb_ds = AeC_GRID2.AEC_RowCount

        If Chk_0104.Checked Then
            dfil_F.tg_sw = 1
        Else
            dfil_F.tg_sw = 0
        End If

        ' The button and text box are made visible before the type branch because type 11 hides
        ' the button. Without this reset, an earlier OK on type 11 would leave it hidden for every
        ' later type.
        Form1.Btn_0614.Enabled = True
        Form1.Btn_0614.Visible = True
        Form1.Txt_0603.Visible = True
        ' Lbl_0601 names the structure type. Types 6 and 12 give Lbl_0604 a different caption from
        ' the others, and type 11 blanks it. Type 4 has no branch in this chain and is handled by
        ' the separate If below.
        If dfil_F.tp = 0 Then
            Form1.Lbl_0601.Text = "重力式防波堤"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 1 Then
            If dfil_F.ddm_sw = 0 Then
                Form1.Lbl_0601.Text = "重力式係船岸"
            Else
                Form1.Lbl_0601.Text = "重力式係船岸(桟橋土留部)"
            End If
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 2 Then
            Form1.Lbl_0601.Text = "矢板式係船岸(控え直杭)"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 3 Then
            Form1.Lbl_0601.Text = "矢板式係船岸(控え組杭)"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 6 Then
            Form1.Lbl_0601.Text = "横桟橋"
            Form1.Lbl_0604.Text = "固有周期対応 (gal)"
        ElseIf dfil_F.tp = 7 Then
            Form1.Lbl_0601.Text = "自立矢板式係船岸(C型地盤)"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 8 Then
            Form1.Lbl_0601.Text = "自立矢板式係船岸(S型地盤)"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 9 Then
            Form1.Lbl_0601.Text = "二重矢板式係船岸"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 14 Then
            Form1.Lbl_0601.Text = "漁港：矢板式係船岸(控え直杭)"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 10 Then
            Form1.Lbl_0601.Text = "漁港：重力式係船岸"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        ElseIf dfil_F.tp = 11 Then
            Form1.Lbl_0601.Text = "漁港：一般構造物"
            Form1.Lbl_0604.Text = ""
            Form1.Btn_0614.Enabled = False
            Form1.Btn_0614.Visible = False
        ElseIf dfil_F.tp = 12 Then
            Form1.Lbl_0601.Text = "胸壁"
            Form1.Lbl_0604.Text = "固有周期対応 (gal)"
        ElseIf dfil_F.tp = 13 Then
            Form1.Lbl_0601.Text = "根入れを有するセル式係船岸"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        End If
        ' Only type 4 shows Txt_0605, Txt_0606 and the two extra labels, and it sets three
        ' captions. Every other type hides them and restores Lbl_0605's single-caption text, so
        ' switching away from type 4 does not leave them showing.
        If dfil_F.tp = 4 Then
            Form1.Lbl_0601.Text = "深層混合処理(CDM工法)"
            Form1.Txt_0605.Visible = True : Form1.Txt_0606.Visible = True
            Form1.Lbl_0606.Visible = True : Form1.Lbl_0607.Visible = True
            Form1.Lbl_0605.Text = "土圧算定用震度"
            Form1.Lbl_0606.Text = "本体工作用震度"
            Form1.Lbl_0607.Text = "改良体作用震度"
            Form1.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後　　(gal)"
        Else
            Form1.Txt_0605.Visible = False : Form1.Txt_0606.Visible = False
            Form1.Lbl_0605.Text = "照査用設計震度"
            Form1.Lbl_0606.Visible = False : Form1.Lbl_0607.Visible = False
        End If
        ' The OK result is set before Close, so a caller using ShowDialog can tell a confirmed
        ' close from Cancel.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is written to the shared records here, so values from an earlier OK stay in place.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' All type-specific group boxes, pictures and optional inputs are first hidden, or shown again
    ''' for the common labels and boxes. Each case then shows only what its type needs. This is why
    ''' switching types never leaves a previous type's controls visible.
    ''' </summary>
    Private Sub Cmb_0100_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_0100.SelectedIndexChanged
        Gpb_重力式係船岸.Visible = False
        Gpb_重力式防波堤.Visible = False
        Gpb_セル式.Visible = False
        Gpb_自立C型.Visible = False
        Gpb_自立S型.Visible = False
        Gpb_控え矢板.Visible = False
        Gpb_横桟橋.Visible = False
        Chk_0104.Visible = False
        Pic_セル式1.Visible = False : Pic_セル式2.Visible = False : Pic_セル式3.Visible = False
        Pic_防波堤マット有.Visible = False : Pic_防波堤マット無.Visible = False : Pic_防波堤.Visible = False
        Pic_係船岸1.Visible = False : Pic_係船岸2.Visible = False : Pic_係船岸3.Visible = False
        Pic_係船岸土留め.Visible = False
        Pic_控え直杭1.Visible = False : Pic_控え直杭2.Visible = False : Pic_控え直杭3.Visible = False
        Pic_控え組杭1.Visible = False : Pic_控え組杭2.Visible = False : Pic_控え組杭3.Visible = False
        Pic_自立矢板1.Visible = False : Pic_自立矢板2.Visible = False : Pic_自立矢板3.Visible = False
        Pic_二重矢板1.Visible = False : Pic_二重矢板2.Visible = False : Pic_二重矢板3.Visible = False
        Pic_漁港.Visible = False : Pic_漁港係船岸.Visible = False
        Pic_漁港控え直杭1.Visible = False : Pic_漁港控え直杭2.Visible = False : Pic_漁港控え直杭3.Visible = False
        Lbl_0103.Visible = True : Lbl_0104.Visible = True : Lbl_0105.Visible = True
        Txt_0135.Visible = False
        Txt_0137.Visible = False
        Txt_0106.Visible = True
        Label12.Visible = True : Label19.Visible = True
        Label11.Visible = True : Label18.Visible = True
        Txt_0105.Visible = True
        ' The cases follow the combo index, not dfil_F.tp. Index 7 shows the same pictures as
        ' index 1, for example, but maps to a different tp in OK.
        Select Case Cmb_0100.SelectedIndex
            ' For index 0 the mat picture follows Chk_0103 as it stands when the selection
            ' changes. Nothing in this dialog updates it when only the check box is toggled.
            Case 0
                Lbl_0103.Visible = False
                Gpb_重力式防波堤.Visible = True
                Pic_防波堤.Visible = True
                If Chk_0103.Checked = False Then
                    Pic_防波堤マット無.Visible = True
                Else
                    Pic_防波堤マット有.Visible = True
                End If

            Case 1
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_係船岸1.Visible = True : Pic_係船岸2.Visible = True : Pic_係船岸3.Visible = True
                ' GroupBox5 and GroupBox6 are not restored in the reset block. Index 0 does not
                ' set them, so it keeps whatever captions the previous selection left.
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 2
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_係船岸土留め.Visible = True : Pic_係船岸2.Visible = True : Pic_係船岸3.Visible = True
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 3
                Gpb_控え矢板.Visible = True
                Chk_0104.Visible = True
                Pic_控え直杭1.Visible = True : Pic_控え直杭2.Visible = True : Pic_控え直杭3.Visible = True
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 4
                Gpb_控え矢板.Visible = True
                Chk_0104.Visible = True
                Pic_控え組杭1.Visible = True : Pic_控え組杭2.Visible = True : Pic_控え組杭3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 5
                Gpb_自立C型.Visible = True
                Chk_0104.Visible = True
                Pic_自立矢板1.Visible = True : Pic_自立矢板2.Visible = True : Pic_自立矢板3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 6
                Gpb_自立S型.Visible = True
                Chk_0104.Visible = True
                Pic_自立矢板1.Visible = True : Pic_自立矢板2.Visible = True : Pic_自立矢板3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 7
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_係船岸1.Visible = True : Pic_係船岸2.Visible = True : Pic_係船岸3.Visible = True
                Label12.Visible = False : Label19.Visible = False
                Txt_0106.Visible = False
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            ' Indices 8 and 9 differ only in which extra box appears: Txt_0135 for 8, read into
            ' sbg by OK, and Txt_0137 for 9, read into khg. Neither shows Chk_0104, so OK's grid
            ' check does not run for them.
            Case 8
                Gpb_横桟橋.Visible = True
                Pic_防波堤.Visible = True
                Lbl_0103.Visible = False
                Lbl_0104.Visible = False
                Txt_0135.Visible = True
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"

            Case 9
                Gpb_横桟橋.Visible = True
                Pic_防波堤.Visible = True
                Lbl_0103.Visible = False
                Lbl_0104.Visible = False
                Txt_0137.Visible = True
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"

            Case 10
                Gpb_控え矢板.Visible = True
                Chk_0104.Visible = True
                Pic_二重矢板1.Visible = True : Pic_二重矢板2.Visible = True : Pic_二重矢板3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 11
                Gpb_セル式.Visible = True
                Chk_0104.Visible = True
                Pic_セル式1.Visible = True : Pic_セル式2.Visible = True : Pic_セル式3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            ' Index 12 shows no group box and no Chk_0104. Only the common inputs and one picture
            ' remain.
            Case 12
                Lbl_0103.Visible = False : Lbl_0105.Visible = False
                Pic_漁港.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 13
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_漁港係船岸.Visible = True : Pic_係船岸2.Visible = True : Pic_係船岸3.Visible = True
                Txt_0106.Visible = False
                Label12.Visible = False : Label19.Visible = False
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
                ' Label9's text is set only for indices 13 and 14 and is not restored by the reset
                ' block, so it keeps the last text set.
                Label9.Text = "ケーソン下地盤の固有周期（s）"
            ' Index 14 hides Txt_0105 and Txt_0106 along with their labels. OK still reads both
            ' boxes into slot 1, and a ktg below 0.0001 there is still replaced with 1.0.
            Case 14
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_漁港控え直杭1.Visible = True : Pic_漁港控え直杭2.Visible = True : Pic_漁港控え直杭3.Visible = True
                Txt_0106.Visible = False
                Label11.Visible = False : Label12.Visible = False
                Label18.Visible = False : Label19.Visible = False
                Txt_0105.Visible = False
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
                Label9.Text = "海底面下地盤のの固有周期（s）"
        End Select
    End Sub
End Class
