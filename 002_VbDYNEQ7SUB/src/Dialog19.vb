''' <summary>
''' Edits dinf.gyaku through a checkbox and dinf.kaiseki through three options. OK also updates the
''' caption of Form1.Opt_0108. The option group is enabled only while the checkbox is ticked.
''' </summary>
Public Class Dialog19

    '引き戻し解析（dinf.gyaku）と解析の指定（dinf.kaiseki）
    '  kaiseki 0/1/2 は計算用入力データ input.dat の行 "1, 0, 0" / "1, 0, 1" / "1, 1, 0"（Module1.AnalysisInputFile.vb）

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        If Chk_0101.Checked = True Then
            dinf.gyaku = 1
        Else
            dinf.gyaku = 0
        End If
        ' The analysis choice is written even when the group is disabled, because its options stay
        ' checked.
        If Opt_0101.Checked Then dinf.kaiseki = 0
        If Opt_0102.Checked Then dinf.kaiseki = 1
        If Opt_0103.Checked Then dinf.kaiseki = 2

        '表示（Form1.TabSwitching.vb set_kihon_jk と同じ）
        If dinf.gyaku = 1 Then
            Form1.Opt_0108.Text = "基盤面位置-2E波（標準）"
        Else
            Form1.Opt_0108.Text = "地表面位置（標準）"
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog19_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Chk_0101.Checked = (dinf.gyaku = 1)
        ' Any kaiseki other than 1 or 2 shows the first option, so OK stores it as 0.
        Opt_0101.Checked = (dinf.kaiseki <> 1 And dinf.kaiseki <> 2)
        Opt_0102.Checked = (dinf.kaiseki = 1)
        Opt_0103.Checked = (dinf.kaiseki = 2)
        ' This is set here as well because CheckedChanged does not fire when loading leaves the
        ' box unchecked.
        GroupBox1.Enabled = Chk_0101.Checked

    End Sub

    Private Sub Chk_0101_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_0101.CheckedChanged
        GroupBox1.Enabled = Chk_0101.Checked
    End Sub

End Class
