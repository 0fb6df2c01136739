''' <summary>
''' Lets the user edit one shear-wave velocity per layer in a one-column grid. On load, the grid
''' gets one row for each of the dcnt_F.ds entries in dsou_F, showing each vs to three decimals. OK
''' reads every row back with Val. It stores the result in dsou_F(i).vs and flip.pra7(i), and echoes
''' it into column 6 of Form1's AeC_GRID8. Cancel closes without writing anything back.
''' </summary>
Public Class Dialog13

    ' TabStop プロパティを True に設定し、
    ' 適切な値を TabIndex プロパティに設定することもできます。

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' Val turns blank or non-numeric text into 0. Form1.AeC_GRID8 must have at least ds rows.
        For i As Integer = 0 To dcnt_F.ds - 1

            dsou_F(i).vs = Val(AeC_GRID3.Rows(i).Cells(0).Value)
            Form1.AeC_GRID8.Rows(i).Cells(6).Value = Format(dsou_F(i).vs, "0.000")
            flip.pra7(i) = dsou_F(i).vs

        Next
        Form1.AeC_GRID8.Refresh()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' dsou_F, flip.pra7 and Form1's grid keep their earlier values.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Dialog13_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AeC_GRID3.BorderStyle = BorderStyle.None
        AeC_GRID3.AEC_LineMenuFlag = True

        Call AeC_GRID3.Set_GridofRowCount_TxtAll(1)
        AeC_GRID3.Columns(0).HeaderText = "せん断波速度(m/sec)"
        AeC_GRID3.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing   '"項目の高さ調節"をロック
        AeC_GRID3.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter        '20140526追加
        AeC_GRID3.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID3.ColumnHeadersHeight = 60

        For i As Integer = 0 To AeC_GRID3.ColumnCount - 1
            AeC_GRID3.Columns(i).Width = 84
        Next
        ' One extra row exists during setup and is removed at the end of Load, leaving exactly ds
        ' rows.
        AeC_GRID3.RowCount = dcnt_F.ds + 1
        For i As Integer = 0 To AeC_GRID3.RowCount - 1
            AeC_GRID3.Rows(i).Height = 20
        Next

        AeC_GRID3.RowHeadersWidth = 50
        AeC_GRID3.BorderStyle = BorderStyle.None
        ' With one column, the width is 50 + 84 + 18 = 152.
        AeC_GRID3.Width = AeC_GRID3.RowHeadersWidth + AeC_GRID3.ColumnCount * 84 + 18

        AeC_GRID3.Set_KetaMoji(0, "#0.000", True)
        AeC_GRID3.AEC_LineNoFlag = True
        AeC_GRID3.AEC_EnterFlg = True

        '起動時はフォーカスを最初のコントロールへ
        Try
            AeC_GRID3.CurrentCell = AeC_GRID3(0, 0)
            AeC_GRID3.CurrentCell.Selected = False
            'データグリッドビューの０行目をブルーに反転を解除（条件式）
            AeC_GRID3.CurrentRow.Selected = False

        Catch ex As Exception

        End Try
        AeC_GRID3.AEC_RowCount = 0

        For k As Integer = 0 To dcnt_F.ds - 1

            AeC_GRID3.Rows(k).HeaderCell.Value = CStr(k + 1)

            ' OK re-reads this rounded text. A vs of 123.4567 shows as 123.457 and is saved as
            ' 123.457 even if left unedited.
            AeC_GRID3.Rows(k).Cells(0).Value = Format(dsou_F(k).vs, "0.000")

        Next k


        AeC_GRID3.RowCount = dcnt_F.ds
        AeC_GRID3.Refresh()
    End Sub

End Class
