''' <summary>
''' Edits the per-layer liquefaction inputs and two related switches, using module-level state as
''' both source and destination. Load copies deki_F rows (depth, N value, fines content, plasticity
''' index, judge flag), the dcnt_F.ns row count, the dinf flags and detc_F.hosei_jatu into the grid
''' and controls. OK checks every grid row's depth, then writes everything back and closes with
''' DialogResult.OK. Cancel closes without writing, so the shared values stay as they were.
''' </summary>
Public Class Dialog2

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim I As Integer

        ' Commits the cell still being edited, so its value is included in the check and the copy
        ' below.
        AeC_GRID5.EndEdit()

        '   *** 液状化判定 */
        For I = 0 To AeC_GRID5.AEC_RowCount - 1
            ' Val of a blank cell gives 0, so empty depths are rejected too, such as "0.000" (0 <
            ' 0.0001). Exit Sub leaves the dialog open and nothing is written.
            If Val(AeC_GRID5.Rows(I).Cells(0).Value) < 0.0001 Then
                MsgBox("液状化条件の深度は0.000m以上で設定して下さい。", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "注意")
                Exit Sub
            End If

        Next I

        ' ****毎回設定する。
        dcnt_F.ns = AeC_GRID5.AEC_RowCount
        ' The count is reset from the grid on each OK, and entries 0 to ns-1 are overwritten.
        ' deki_F entries beyond ns are left unchanged.
        For I = 0 To dcnt_F.ns - 1

            deki_F(I).snd = Val(AeC_GRID5.Rows(I).Cells(0).Value)
            deki_F(I).nti = Val(AeC_GRID5.Rows(I).Cells(1).Value)
            deki_F(I).sg = Val(AeC_GRID5.Rows(I).Cells(2).Value)
            deki_F(I).ip = Val(AeC_GRID5.Rows(I).Cells(3).Value)
            ' A blank cell or "する" gives esw 0 and any other value gives 1, the reverse of the
            ' mapping Load uses.
            If AeC_GRID5.Rows(I).Cells(4).Value = Nothing Then
                deki_F(I).esw = 0
            ElseIf AeC_GRID5.Rows(I).Cells(4).Value.Equals("する") Then
                deki_F(I).esw = 0
            Else
                deki_F(I).esw = 1
            End If
        Next I

        ' Val reads only a leading number, so text that does not start with one stores 0.
        detc_F.hosei_jatu = Val(Txt_0301.Text)

        ' Stores the checkbox as 0 or 1. Load reads the same flag back to restore the checkbox and
        ' the pictures.
        If Chk_0300.Checked = False Then
            dinf.tn_sw_F = 0
        Else
            dinf.tn_sw_F = 1
        End If

        If CheckBox1.Checked = False Then
            dinf.dsou_F = 0
        Else
            dinf.dsou_F = 1
        End If


        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Nothing is written back on this path.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()


    End Sub

    Private Sub Dialog2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim I As Integer
        AeC_GRID5.BorderStyle = BorderStyle.None
        '===*** 液状化判定 ***===============*
        AeC_GRID5.AEC_LineMenuFlag = True
        ' Builds five text columns, with column 4 turned into a する/しない drop-down.
        AeC_GRID5.Set_GridofRowCount_TxtAll(5)
        AeC_GRID5.Set_GridofCol_ComboBox(4, "する|しない")
        AeC_GRID5.Columns(0).HeaderText = "深度" & vbNewLine & "（m）"
        AeC_GRID5.Columns(1).HeaderText = "N値"
        AeC_GRID5.Columns(2).HeaderText = "細粒分" & vbNewLine & "含有率（%）"
        AeC_GRID5.Columns(3).HeaderText = "塑性指数" & vbNewLine & "IP"
        AeC_GRID5.Columns(4).HeaderText = "液状化判定"
        AeC_GRID5.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID5.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        AeC_GRID5.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID5.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID5.ColumnHeadersHeight = 40
        For I = 0 To AeC_GRID5.ColumnCount - 1
            AeC_GRID5.Columns(I).Width = 88
        Next I
        AeC_GRID5.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        AeC_GRID5.RowCount = 100
        For I = 0 To AeC_GRID5.RowCount - 1
            AeC_GRID5.Rows(I).Height = 20
        Next I
        AeC_GRID5.RowHeadersWidth = 50
        AeC_GRID5.BorderStyle = BorderStyle.None
        ' Fits the grid to its contents: 50 for the row header plus 5 × 88 for the columns plus 18
        ' gives 508.
        AeC_GRID5.Width = AeC_GRID5.RowHeadersWidth + (AeC_GRID5.ColumnCount * 88) + 18
        AeC_GRID5.Set_KetaMoji(0, "#0.000", True)
        AeC_GRID5.Set_KetaMoji(1, "#0.0", True)
        AeC_GRID5.Set_KetaMoji(2, "#0.000", True)
        AeC_GRID5.Set_KetaMoji(3, "#0.000", True)
        AeC_GRID5.AEC_LineNoFlag = True
        AeC_GRID5.AEC_EnterFlg = True
        ' Any exception from moving or clearing the initial selection is ignored.
        Try
            '   *** 初期セル設定 *********************
            AeC_GRID5.CurrentCell = AeC_GRID5(0, 0)
            AeC_GRID5.CurrentCell.Selected = False
            AeC_GRID5.CurrentRow.Selected = False
        Catch ex As Exception
        End Try


        ' Fills the first ns rows from deki_F, numbering the row headers from 1.
        For I = 0 To dcnt_F.ns - 1
            '** 液状化判定**************************
            AeC_GRID5.Rows(I).HeaderCell.Value = CStr(I + 1)
            AeC_GRID5.Rows(I).Cells(0).Value = Format(deki_F(I).snd, "##0.000")
            AeC_GRID5.Rows(I).Cells(1).Value = Format(deki_F(I).nti, "##0.0")
            AeC_GRID5.Rows(I).Cells(2).Value = Format(deki_F(I).sg, "##0.000")
            AeC_GRID5.Rows(I).Cells(3).Value = Format(deki_F(I).ip, "##0.000")
            If deki_F(I).esw = 0 Then
                AeC_GRID5.Rows(I).Cells(4).Value = "する"
            Else
                AeC_GRID5.Rows(I).Cells(4).Value = "しない"
            End If
        Next I
        ' Sets the row count that the OK handler uses for both validation and copying.
        AeC_GRID5.AEC_RowCount = dcnt_F.ns
        AeC_GRID5.Set_GridofCellEditData()

        ' Flag 0 shows Pic_02 and flag 1 shows Pic_01, the same pairing Chk_0300_CheckedChanged
        ' keeps afterwards.
        If dinf.tn_sw_F = 0 Then

            Chk_0300.Checked = False
            Pic_01.Visible = 0
            Pic_02.Visible = True
        Else

            Chk_0300.Checked = True
            Pic_01.Visible = True
            Pic_02.Visible = False
        End If

        Txt_0301.Text = Format(detc_F.hosei_jatu, "###0.000")

        If dinf.dsou_F = 0 Then
            CheckBox1.Checked = False

        Else
            CheckBox1.Checked = True
        End If


    End Sub

    Private Sub Chk_0300_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_0300.CheckedChanged

        If Chk_0300.Checked = True Then

            Pic_01.Visible = True
            Pic_02.Visible = False
        Else
            Pic_01.Visible = False
            Pic_02.Visible = True
        End If

    End Sub

    Private Sub Txt_0301_TextChanged(sender As Object, e As EventArgs) Handles Txt_0301.TextChanged

    End Sub

    ''' <summary>
    ''' Only the first click selects all the text. Select_Mode then stops later clicks from
    ''' reselecting until the box loses focus.
    ''' </summary>
    Private Sub Txt_0301_MouseDown(sender As Object, e As MouseEventArgs) Handles Txt_0301.MouseDown
        Dim Text As TextBox
        Text = DirectCast(sender, TextBox)
        If Select_Mode = False Then
            Text.SelectAll()
            Select_Mode = True

        End If

    End Sub

    Private Sub Txt_0301_LostFocus(sender As Object, e As EventArgs) Handles Txt_0301.LostFocus

        Dim Text As TextBox

        Text = DirectCast(sender, TextBox)
        ' Normalises the text to three decimals: "1.5" becomes "1.500", and non-numeric text
        ' becomes "0.000".
        Text.Text = Format(Val(Text.Text), "0.000")
        ' Resets the flag so the next click selects all the text again.
        Select_Mode = False
    End Sub
End Class
