''' <summary>
''' Two tests on the AEC_GRID of tab 2. Typing "0.5" into the first empty row of AeC_GRID4 must
''' raise AEC_RowCount and doms(0).ms by one and rewrite the value as "0.500000". A value put into a
''' 20 px row of AeC_GRID3 must leave ink inside the cell.
''' </summary>
Public Class GridTests
    ' ユーザーが入力した行は、フォームの CellEndEdit の前に AEC_RowCount に数えられ、書式で書き直される
    <Fact>
    Public Sub UserEdit_RecountsRowsBeforeTheFormHandler()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        f.Tsb_02.PerformClick()
        Dim g As AEC_GRID = f.AeC_GRID4
        Dim n As Integer = g.AEC_RowCount
        g.CurrentCell = g.Rows(n).Cells(0)
        g.BeginEdit(True)
        g.EditingControl.Text = "0.5"
        g.EndEdit()
        Assert.Equal(n + 1, g.AEC_RowCount)
        Assert.Equal(n + 1, doms(0).ms)
        Assert.Equal("0.500000", g.Rows(n).Cells(0).Value)
        f.Dispose()
    End Sub

    ' 地盤の行の高さ（20 px）が 11.25 pt の 1 行より低くても、テキストセルの値は描かれる
    <Fact>
    Public Sub LowRow_TextCellValueIsPainted()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        f.Tsb_02.PerformClick()
        Dim g As AEC_GRID = f.AeC_GRID3
        g.Rows(0).Cells(0).Value = "8.888"
        g.ClearSelection()
        Dim r As Rectangle = g.GetCellDisplayRectangle(0, 0, False)
        ' Shrinking by 2 px on each side keeps the cell borders out of the inked area.
        r.Inflate(-2, -2)
        Assert.True(App.Ink(g, r) > 20, "no text in the cell " & r.ToString())
        f.Dispose()
    End Sub
End Class
