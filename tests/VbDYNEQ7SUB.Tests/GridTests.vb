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
End Class
