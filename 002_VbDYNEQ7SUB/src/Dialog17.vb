''' <summary>
''' Chooses the report's decimal digits (dinf.keta, 1–3) and rounding mode (dinf.Marume, 0–3). OK
''' writes the checked options and refreshes Form1's two summary labels. Load clamps out-of-range
''' digits to the nearest option.
''' </summary>
Public Class Dialog17

    '設計震度、帳票の表記方法（小数点以下桁数 dinf.keta、丸め方法 dinf.Marume）

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' If no option is checked, keta keeps its old value.
        If Opt_0101.Checked Then dinf.keta = 1
        If Opt_0102.Checked Then dinf.keta = 2
        If Opt_0103.Checked Then dinf.keta = 3

        If Opt_0104.Checked Then dinf.Marume = 0
        If Opt_0105.Checked Then dinf.Marume = 1
        If Opt_0106.Checked Then dinf.Marume = 2
        If Opt_0107.Checked Then dinf.Marume = 3

        '表示（Form1.TabSwitching.vb set_kihon_jk と同じ）
        Form1.Lbl_0101.Text = "：" + Format(dinf.keta, "0") + "桁"
        ' A Marume outside 0–3 leaves the label text unchanged.
        If dinf.Marume = 0 Then
            Form1.Lbl_0102.Text = "：四捨五入"
        End If
        If dinf.Marume = 1 Then
            Form1.Lbl_0102.Text = "：五捨五入"
        End If
        If dinf.Marume = 2 Then
            Form1.Lbl_0102.Text = "：切り上げ"
        End If
        If dinf.Marume = 3 Then
            Form1.Lbl_0102.Text = "：切り捨て"
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog17_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A keta of 0 shows the 1-digit option and 5 shows the 3-digit option, so pressing OK
        ' stores the clamped value.
        Opt_0101.Checked = (dinf.keta <= 1)
        Opt_0102.Checked = (dinf.keta = 2)
        Opt_0103.Checked = (dinf.keta >= 3)

        ' A Marume outside 0–3 checks no option, and OK then leaves it unchanged.
        Opt_0104.Checked = (dinf.Marume = 0)
        Opt_0105.Checked = (dinf.Marume = 1)
        Opt_0106.Checked = (dinf.Marume = 2)
        Opt_0107.Checked = (dinf.Marume = 3)

    End Sub

End Class
