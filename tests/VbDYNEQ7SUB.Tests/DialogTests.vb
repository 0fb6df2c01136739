' Dialog10/17/18/19：ボタンで開き、キャンセルでは何も変わらず、OK で値（と画面の表示）が変わる。
Public Class DialogTests

    ''' 開いた画面 T で act を行う（act がボタンを押す）
    Private Shared Function Use(Of T As Form)(ByVal act As Action(Of T)) As Func(Of Boolean)
        ' The returned check looks up the open form of type T. It gives False while that form is
        ' not found or not yet visible, so act never runs on a hidden dialog; otherwise it runs
        ' act once and gives True.
        Return Function()
                   Dim d As T = Ui.Find(Of T)()
                   If d Is Nothing OrElse Not d.Visible Then Return False
                   act(d)
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub Dialog17_SetsDigitsAndRounding()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        f.Tsb_01.PerformClick()
        ' Known values are seeded after the tab is shown, so the Cancel pass can be checked
        ' against them.
        dinf.keta = 2 : dinf.Marume = 0
        ' First pass: the option is changed and then cancelled, so the asserts below prove that
        ' Cancel writes nothing back.
        Ui.Run(Sub() f.Btn_0101.PerformClick(), Use(Of Dialog17)(Sub(d)
                                                                     d.Opt_0103.Checked = True
                                                                     d.Cancel_Button.PerformClick()
                                                                 End Sub))
        Assert.Equal(2, dinf.keta)
        Assert.Equal(0, dinf.Marume)
        ' Second pass: Opt_0103 maps to keta 3 and Opt_0107 maps to Marume 3, and OK also
        ' refreshes both labels on the main form.
        Ui.Run(Sub() f.Btn_0101.PerformClick(), Use(Of Dialog17)(Sub(d)
                                                                     d.Opt_0103.Checked = True
                                                                     d.Opt_0107.Checked = True
                                                                     d.OK_Button.PerformClick()
                                                                 End Sub))
        Assert.Equal(3, dinf.keta)
        Assert.Equal(3, dinf.Marume)
        Assert.Equal("：3桁", f.Lbl_0101.Text)
        Assert.Equal("：切り捨て", f.Lbl_0102.Text)
        f.Dispose()
    End Sub

    ''' 液状化判定の帳票（1 層、補正あり）を作り、その判定図に補正前の凡例があるか
    Private Shared Function ReportShowsUncorrected() As Boolean
        ' The setup is minimal: liquefaction is on, two boundaries at 0 and -10 m make one layer,
        ' and there is one judgement point with snd 1.0 and h_kekka 1. The report file is decoded
        ' as Shift-JIS so that the Japanese search text can match.
        dinf.h_eki = 1
        dcnt.ds = 2 : dsou(0).hl = 0.0 : dsou(1).hl = -10.0
        dcnt.cal_ns = 1 : deki(0).snd = 1.0 : deki(0).h_kekka = 1
        ekijyou_prn()
        Return File.ReadAllText(Path.Combine(DYN_PATH, "EKIJYO20.PZK"), System.Text.Encoding.GetEncoding("shift_jis")).Contains("補正前")
    End Function

    <Fact>
    Public Sub Dialog18_ChoosesWhatTheLiquefactionReportShows()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        f.Tsb_01.PerformClick()
        ' Both check boxes are set on tab 1 before Dialog18 is opened.
        f.Chk_0101.Checked = True
        f.Chk_0105.Checked = True
        Ui.Run(Sub() f.Btn_0102.PerformClick(), Use(Of Dialog18)(Sub(d)
                                                                     d.Opt_0102.Checked = True
                                                                     d.OK_Button.PerformClick()
                                                                 End Sub))
        ' Opt_0102 confirmed with OK leaves the uncorrected legend out of the report.
        Assert.False(ReportShowsUncorrected())
        Ui.Run(Sub() f.Btn_0102.PerformClick(), Use(Of Dialog18)(Sub(d)
                                                                     d.Opt_0101.Checked = True
                                                                     d.Cancel_Button.PerformClick()
                                                                 End Sub))
        ' Picking Opt_0101 and then cancelling must not change the report.
        Assert.False(ReportShowsUncorrected())
        Ui.Run(Sub() f.Btn_0102.PerformClick(), Use(Of Dialog18)(Sub(d)
                                                                     ' On reopening, the dialog shows the choice saved by
                                                                     ' the last OK, not the cancelled one.
                                                                     Assert.True(d.Opt_0102.Checked)
                                                                     d.Opt_0101.Checked = True
                                                                     d.OK_Button.PerformClick()
                                                                 End Sub))
        Assert.True(ReportShowsUncorrected())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Dialog19_SetsBackAnalysisAndOpt0108Caption()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        f.Tsb_01.PerformClick()
        ' Opt_0101 is selected first; the caption of Opt_0108 checked below depends on the
        ' Dialog19 settings.
        f.Opt_0101.Checked = True
        ' Both settings are reset to 0 so the Cancel pass has a known baseline.
        dinf.gyaku = 0 : dinf.kaiseki = 0
        Ui.Run(Sub() f.Btn_0100.PerformClick(), Use(Of Dialog19)(Sub(d)
                                                                     d.Chk_0101.Checked = True
                                                                     d.Cancel_Button.PerformClick()
                                                                 End Sub))
        Assert.Equal(0, dinf.gyaku)
        ' After Cancel, the caption stays the standard ground-surface text.
        Assert.Equal("地表面位置（標準）", f.Opt_0108.Text)
        Ui.Run(Sub() f.Btn_0100.PerformClick(), Use(Of Dialog19)(Sub(d)
                                                                     d.Chk_0101.Checked = True
                                                                     d.Opt_0103.Checked = True
                                                                     d.OK_Button.PerformClick()
                                                                 End Sub))
        ' Chk_0101 gives gyaku 1, Opt_0103 gives kaiseki 2, and the caption of Opt_0108 switches
        ' to the base-level 2E text.
        Assert.Equal(1, dinf.gyaku)
        Assert.Equal(2, dinf.kaiseki)
        Assert.Equal("基盤面位置-2E波（標準）", f.Opt_0108.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Dialog10_EditsFlipUnitWeights()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        ' Opt_0103 together with Tsb_06 brings up the FLIP navigator, whose Btn_0609 opens
        ' Dialog10.
        f.Opt_0103.Checked = True
        f.Tsb_06.PerformClick()
        dcnt_F.ds = 2
        ' The grid rows are layers, column 0 holds ra and column 1 holds rs; for example, row 1
        ' column 1 is dsou_F(1).rs = 8.6.
        dsou_F(0).ra = 17.6 : dsou_F(0).rs = 7.6 : dsou_F(1).ra = 18.6 : dsou_F(1).rs = 8.6
        Ui.Run(Sub() f.Btn_0609.PerformClick(), Use(Of Dialog10)(Sub(d)
                                                                     d.AeC_GRID1.Rows(1).Cells(1).Value = "9.5"
                                                                     d.Cancel_Button.PerformClick()
                                                                 End Sub))
        ' The cancelled edit of 9.5 must not reach the layer data.
        Assert.Equal(8.6, dsou_F(1).rs)
        Ui.Run(Sub() f.Btn_0609.PerformClick(), Use(Of Dialog10)(Sub(d)
                                                                     ' Values are shown with three decimals, so 17.6
                                                                     ' appears as "17.600".
                                                                     Assert.Equal("17.600", d.AeC_GRID1.Rows(0).Cells(0).Value)
                                                                     d.AeC_GRID1.Rows(0).Cells(0).Value = "19.0"
                                                                     d.AeC_GRID1.Rows(1).Cells(1).Value = "9.5"
                                                                     d.OK_Button.PerformClick()
                                                                 End Sub))
        Assert.Equal(19.0, dsou_F(0).ra)
        ' Cells that were not edited keep their values through OK: row 0 column 1 stays at 7.6.
        Assert.Equal(7.6, dsou_F(0).rs)
        Assert.Equal(9.5, dsou_F(1).rs)
        f.Dispose()
    End Sub
End Class
