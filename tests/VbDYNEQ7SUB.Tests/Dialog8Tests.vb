''' <summary>
''' Seeds two FLIP period-ground layers (-1.5 m with Vs 120, -6 m with Vs 250), opens the FLIP tab
''' and clicks the button that shows Dialog8. The second row's value is read while the dialog is
''' open, and then OK is pressed. The shown text must be Vs formatted to three decimals, and the
''' stored layer count and Vs must come back unchanged.
''' </summary>
Public Class Dialog8Tests
    ' FLIP の地盤条件（Dialog8）は保存済みの固有周期データを表示し、OK でそのまま保存する
    <Fact>
    Public Sub Open_Ok_KeepsPeriodGroundData()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        dcnt_F.tu_ds = 2
        d_tu_F(0).hl = -1.5 : d_tu_F(0).vs = 120
        d_tu_F(1).hl = -6 : d_tu_F(1).vs = 250
        Dim shown As String = ""
        f.Tsb_06.PerformClick()
        Ui.Run(Sub() f.Btn_0612.PerformClick(),
               Function()
                   ' Any message box that is up first is answered OK, and the step returns False
                   ' so it is not counted as done until Dialog8 itself is visible.
                   If Ui.MessageBoxForm() IsNot Nothing Then Ui.Answer(DialogResult.OK)() : Return False
                   Dim d As Dialog8 = Ui.Find(Of Dialog8)()
                   If d Is Nothing OrElse Not d.Visible Then Return False
                   shown = CStr(d.AeC_GRID1.Rows(1).Cells(1).Value)
                   d.OK_Button.PerformClick()
                   Return True
               End Function)
        Assert.Equal("250.000", shown)
        Assert.Equal(2, dcnt_F.tu_ds)
        Assert.Equal(250, d_tu_F(1).vs)
        f.Dispose()
    End Sub
End Class
