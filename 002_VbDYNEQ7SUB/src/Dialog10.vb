''' <summary>
''' Edits two unit-weight values for each of the dcnt_F.ds layers. Load fills one grid row per
''' dsou_F entry, formatted to three decimals. OK parses every row back into ra and rs and closes
''' with OK. Cancel closes without writing anything.
''' </summary>
Public Class Dialog10

    'FLIP解析の各層の単位体積重量（dsou_F(i).ra 空中重量湿潤・飽和、dsou_F(i).rs 水中重量）

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' EndEdit commits a cell still being typed in, so its text is the value read below.
        AeC_GRID1.EndEdit()
        For i As Integer = 0 To dcnt_F.ds - 1
            ' Val stores a blank cell as 0.
            dsou_F(i).ra = Val(AeC_GRID1.Rows(i).Cells(0).Value)
            dsou_F(i).rs = Val(AeC_GRID1.Rows(i).Cells(1).Value)
        Next

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog10_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call AeC_GRID1.Set_GridofRowCount_TxtAll(2)
        AeC_GRID1.Columns(0).HeaderText = "空中重量湿潤・飽和(kN/m3)"
        AeC_GRID1.Columns(1).HeaderText = "水中重量(kN/m3)"
        AeC_GRID1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing   '"項目の高さ調節"をロック
        AeC_GRID1.ColumnHeadersHeight = 60
        For i As Integer = 0 To AeC_GRID1.ColumnCount - 1
            AeC_GRID1.Columns(i).Width = 84
            Call AeC_GRID1.Set_KetaMoji(i, "#0.000", True)
        Next
        AeC_GRID1.RowHeadersWidth = 50
        ' For example, 50 + 2 × 84 + 18 gives 236 pixels.
        AeC_GRID1.Width = AeC_GRID1.RowHeadersWidth + AeC_GRID1.ColumnCount * 84 + 18
        AeC_GRID1.AEC_EnterFlg = True

        ' RowCount must be set before Rows(k) is indexed in the loop below.
        AeC_GRID1.RowCount = dcnt_F.ds
        For k As Integer = 0 To dcnt_F.ds - 1
            AeC_GRID1.Rows(k).HeaderCell.Value = CStr(k + 1)
            AeC_GRID1.Rows(k).Cells(0).Value = Format(dsou_F(k).ra, "0.000")
            AeC_GRID1.Rows(k).Cells(1).Value = Format(dsou_F(k).rs, "0.000")
        Next k
        ' The count is set by hand because values written from code do not recount.
        AeC_GRID1.AEC_RowCount = dcnt_F.ds

    End Sub

End Class
