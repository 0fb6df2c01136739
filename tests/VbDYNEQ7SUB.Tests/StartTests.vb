''' <summary>
''' Starts the application and checks the evaluation-mode message and the versioned title, then
''' enables the liquefaction and design-seismic options so every data tab button is usable. It
''' clicks each button in turn and checks that its paired tab page becomes visible and the button
''' stays checked.
''' </summary>
Public Class StartTests
    ' 起動して、データタブ（基本条件～照査用震度算出）を順に表示する
    <Fact>
    Public Sub Start_ShowsEachDataTab()
        Ui.Messages.Clear()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("評価版モード"))
        Assert.StartsWith("照査用震度算出 Ver" & SystemVer, f.Text)
        Assert.NotEqual("", SystemVer)
        ' 液状化の判定・照査用設計震度の算定を行う（Tsb_03, 07, 09 が使えるようになる）
        f.Chk_0101.Checked = True
        f.Chk_0102.Checked = True
        Dim tabs = {(f.Tsb_01, f.Tab_01), (f.Tsb_02, f.Tab_02), (f.Tsb_03, f.Tab_03), (f.Tsb_04, f.Tab_04),
                    (f.Tsb_05, f.Tab_05), (f.Tsb_06, f.Tab_06), (f.Tsb_07, f.Tab_08), (f.Tsb_09, f.Tab_09)}
        For Each t In tabs
            t.Item1.PerformClick()
            Application.DoEvents()
            Assert.True(t.Item2.Visible, t.Item1.Name)
            Assert.True(t.Item1.Checked, t.Item1.Name)
        Next
        f.Dispose()
    End Sub
End Class
