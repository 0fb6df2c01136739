' 条件ファイルの保存・読込み（savefile / openfile）と入力画面
Public Class SaveFileTests
    Implements IDisposable
    ''' <summary>
    ''' Each test gets its own empty folder, because xUnit builds a new instance per test and so
    ''' runs the constructor and Dispose around every one of them.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "i5_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' Message checks search Ui.Messages by content, so text left by an earlier test has to be
        ' removed first.
        Ui.Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete removes the saved .dyn and .csv files together with the folder.
        Directory.Delete(dir, True)
    End Sub

    ' グリッドのセルに入力して編集を終える
    Private Shared Sub Cell(ByVal g As AEC_GRID, ByVal r As Integer, ByVal c As Integer, ByVal v As String)
        ' Setting Value alone does not go through the grid's end-of-edit path, so OnCellEndEdit is
        ' raised afterwards; its event arguments take the column first, then the row.
        g.Rows(r).Cells(c).Value = v
        Ui.Raise(g, "OnCellEndEdit", New DataGridViewCellEventArgs(c, r))
    End Sub

    ' 地盤条件2行・液状化条件1行・業務名称を入れる
    Private Shared Sub Fill(ByVal f As Form1)
        ' Chk_0101 has to be on before Tsb_03 can be used, so it is set before the liquefaction
        ' grid is filled.
        f.Chk_0101.Checked = True
        f.Txt_0100.Text = "保存テスト"
        f.Tsb_02.PerformClick()
        ' The second row's negative first column, -5.500, is the value later tests read back.
        Cell(f.AeC_GRID3, 0, 0, "2.000") : Cell(f.AeC_GRID3, 0, 3, "150.000")
        Cell(f.AeC_GRID3, 1, 0, "-5.500") : Cell(f.AeC_GRID3, 1, 3, "300.000")
        f.Tsb_03.PerformClick()
        Cell(f.AeC_GRID5, 0, 0, "1.500") : Cell(f.AeC_GRID5, 0, 4, "しない")
        f.Tsb_01.PerformClick()
    End Sub

    Private Sub SaveAs(ByVal f As Form1, ByVal file As String)
        ' Save-as calls the menu handler by name instead of clicking; FileStep(file) answers the
        ' dialog it opens, so the data lands at exactly that path.
        Ui.Run(Sub() Handler(f, "MenuItem_SaveAs_Click"), FileStep(file))
    End Sub

    Private Sub Open(ByVal f As Form1, ByVal file As String)
        Ui.Run(Sub() f.MenuItem_Open.PerformClick(), FileStep(file))
    End Sub

    <Fact>
    Public Sub New_ResetsScreensToUntitled()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Fill(f)
        f.MenuItem_New.PerformClick()
        Assert.Equal("", f.Txt_0100.Text)
        Assert.EndsWith("- 無題", f.Text)
        Assert.Equal(0, f.AeC_GRID3.AEC_RowCount)
        Assert.True(File.Exists(Path.Combine(DYN_PATH, "DYN_JKN.ORG")))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SaveAs_Open_ShowsSameValues_AndSecondSaveAsIsIdentical()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Fill(f)
        SaveAs(f, Path.Combine(dir, "a.dyn"))
        ' New runs between saving and opening, so every value checked afterwards can only have
        ' come from a.dyn.
        f.MenuItem_New.PerformClick()
        Open(f, Path.Combine(dir, "a.dyn"))
        Assert.Equal("保存テスト", f.Txt_0100.Text)
        Assert.True(f.Chk_0101.Checked)
        ' Grid values are checked only after the matching tab button is clicked.
        f.Tsb_02.PerformClick()
        Assert.Equal(2, f.AeC_GRID3.AEC_RowCount)
        Assert.Equal("-5.500", f.AeC_GRID3.Rows(1).Cells(0).Value)
        Assert.Equal("300.000", f.AeC_GRID3.Rows(1).Cells(3).Value)
        f.Tsb_03.PerformClick()
        Assert.Equal("1.500", f.AeC_GRID5.Rows(0).Cells(0).Value)
        Assert.Equal("しない", f.AeC_GRID5.Rows(0).Cells(4).Value)
        SaveAs(f, Path.Combine(dir, "b.dyn"))
        ' b.dyn is saved from the reopened data, and byte equality with a.dyn shows that opening
        ' and saving again neither drops nor reformats anything.
        Assert.Equal(File.ReadAllBytes(Path.Combine(dir, "a.dyn")), File.ReadAllBytes(Path.Combine(dir, "b.dyn")))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Save_OfOpenedFileOverwrites_OfUntitledAsksForName_RecentFileReopens()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Dim a As String = Path.Combine(dir, "a.dyn")
        Fill(f)
        SaveAs(f, a)
        f.Txt_0100.Text = "上書き"
        ' The document already has a name, so Save gets no file step; the new job name must appear
        ' at line index 1 of the Shift_JIS file.
        Handler(f, "MenuItem_Save_Click")
        Assert.Equal("上書き", File.ReadAllLines(a, Text.Encoding.GetEncoding("shift_jis"))(1))
        f.MenuItem_New.PerformClick()
        ' The step returns False while no file dialog is open yet; once one is found, it records
        ' that and closes it.
        Dim asked As Boolean = False
        Ui.Run(Sub() Handler(f, "MenuItem_Save_Click"),
               Function()
                   Dim d As Form = FileDialogForm()
                   If d Is Nothing Then Return False
                   asked = True
                   d.Close()
                   Return True
               End Function)
        Assert.True(asked)
        ' The last saved path becomes the first recent-file entry, and reopening it shows the
        ' overwritten name, which proves that Save wrote to a.dyn.
        Assert.Equal(a, f.MenuItem_RecentFile00.Text)
        Handler(f, "MenuItem_RecentFile00_Click", f.MenuItem_RecentFile00)
        Assert.Equal("上書き", f.Txt_0100.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub InputTabs_KeepValuesAcrossTabs_AndChk0104ShowsTbTu()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Fill(f)
        ' Chk_0102 makes Tsb_09 usable; Txt_0102 is reformatted to three decimals only on
        ' LostFocus, so 7.25 becomes 7.250.
        f.Chk_0102.Checked = True
        f.Tsb_09.PerformClick()
        f.Txt_0102.Text = "7.25"
        Ui.Raise(f.Txt_0102, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("7.250", f.Txt_0102.Text)
        Cell(f.AeC_GRID2, 0, 0, "10.000") : Cell(f.AeC_GRID2, 0, 1, "200.000")
        Cell(f.AeC_GRID2, 1, 0, "5.000") : Cell(f.AeC_GRID2, 1, 1, "100.000")
        ' Chk_0104 is checked after the AeC_GRID2 rows are entered, and both labels must already
        ' reflect those rows without any further click.
        f.Chk_0104.Checked = True
        Assert.Equal("Tb = 0.400s", f.Lbl_0106.Text)
        Assert.Equal("Tu = 0.000s", f.Lbl_0107.Text)
        ' Switching to Tsb_02 and Tsb_03 and then back checks that the typed value, the grid rows
        ' and the label survive tab changes.
        f.Tsb_02.PerformClick()
        f.Tsb_03.PerformClick()
        f.Tsb_09.PerformClick()
        Assert.Equal("7.250", f.Txt_0102.Text)
        Assert.Equal("5.000", f.AeC_GRID2.Rows(1).Cells(0).Value)
        Assert.Equal("Tb = 0.400s", f.Lbl_0106.Text)
        f.Tsb_02.PerformClick()
        Assert.Equal("-5.500", f.AeC_GRID3.Rows(1).Cells(0).Value)
        SaveAs(f, Path.Combine(dir, "c.dyn"))
        f.MenuItem_New.PerformClick()
        Open(f, Path.Combine(dir, "c.dyn"))
        f.Tsb_09.PerformClick()
        Assert.Equal("7.250", f.Txt_0102.Text)
        Assert.Equal("Tb = 0.400s", f.Lbl_0106.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub WaveButtons_LoadWave_MalformedGivesMessage_SpectrumShown()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Dim w1 As String = Path.Combine(dir, "w1.txt"), w2 As String = Path.Combine(dir, "w2.txt"), bad As String = Path.Combine(dir, "bad.txt")
        ' The header 6 0.01 announces six values spread over lines of two, one and three; -30.5
        ' has the largest magnitude, and max_wav is expected to keep its sign.
        File.WriteAllLines(w1, {"6 0.01", "10.0 -30.5", "20.0", "5.0 0.0 -1.0"})
        ' This is a fixed-width header: after 46 spaces come ten columns holding 200.000, then 13
        ' spaces, then 0.02 and 3, which the test expects as dwav.max, dwav.tim and dcnt.ws.
        File.WriteAllLines(w2, {Space(46) & "   200.000" & Space(13) & "  0.02" & "   3", "1.0", "-4.0", "2.0"})
        File.WriteAllText(bad, "")
        f.Tsb_04.PerformClick()
        ' Button.PerformClick does nothing on a button that cannot be selected, so the button's
        ' page is shown first.
        ShowPage(f.Btn_0400)
        Ui.Run(Sub() f.Btn_0400.PerformClick(), FileStep(bad), Ui.Answer(DialogResult.OK))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("波形ﾌｧｲﾙが読み込み出来ません。"))
        Ui.Run(Sub() f.Btn_0400.PerformClick(), FileStep(w1))
        Assert.Equal(6, dcnt.ws)
        Assert.Equal(-30.5, dwav.max_wav)
        ' The spectrum is computed by calling the handler by name; all 991 points must be
        ' positive, and the grid's first cell must show pit(0) formatted as ##0.000.
        Handler(f, "Btn_0402_Click")
        Assert.Equal(991, dacs.cnt)
        Assert.True(dacs.dat1.Take(991).All(Function(v) v > 0))
        Assert.Equal(Format(dacs.pit(0), "##0.000"), f.AeC_GRID9.Rows(0).Cells(0).Value)
        Ui.Run(Sub() f.Btn_0401.PerformClick(), FileStep(w2))
        Assert.Equal(3, dcnt.ws)
        Assert.Equal(0.02, dwav.tim)
        Assert.Equal(200.0, dwav.max)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MaterialCurves_WriteCsv_ReadBackIntoOtherSet()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Dim csv As String = Path.Combine(dir, "m.csv")
        f.Tsb_02.PerformClick()
        f.Opt_0202.Checked = True
        ShowPage(f.Btn_0201)
        ' The CSV written from the set chosen by Opt_0202 is read back into the set chosen by
        ' Opt_0203, which the test inspects as doms(2).
        Ui.Run(Sub() f.Btn_0201.PerformClick(), FileStep(csv), Ui.Answer(DialogResult.OK))
        f.Opt_0203.Checked = True
        Ui.Run(Sub() f.Btn_0202.PerformClick(), FileStep(csv), Ui.Answer(DialogResult.OK))
        Assert.Equal("線形 減衰3%", doms(2).title)
        Assert.Equal(2, doms(2).ms)
        Assert.Equal(0.03, doms(2).gt(1))
        Assert.Equal("0.030", f.AeC_GRID4.Rows(1).Cells(2).Value)
        f.Dispose()
    End Sub

    ' 保存確認の元：開いた直後の EDT は ORG と同じ、入力を変えると違う（最近使ったファイルを開く時に確認する）
    <Fact>
    Public Sub EditedData_DiffersFromOrg_AndAsksToSave()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Dim a As String = Path.Combine(dir, "a.dyn")
        Fill(f)
        SaveAs(f, a)
        ' Reopening straight after saving must not ask to save, because the edited data still
        ' equals the baseline.
        Handler(f, "MenuItem_RecentFile00_Click", f.MenuItem_RecentFile00)
        Assert.Empty(Ui.Messages.Where(Function(m) m.StartsWith("保存確認")))
        f.Txt_0100.Text = "変更"
        ' After the job name changes, reopening asks first; answering No discards the change, so
        ' the file's 保存テスト returns.
        Ui.Run(Sub() Handler(f, "MenuItem_RecentFile00_Click", f.MenuItem_RecentFile00), Ui.Answer(DialogResult.No))
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("保存確認"))
        Assert.Equal("保存テスト", f.Txt_0100.Text)
        f.Dispose()
    End Sub
End Class
