''' <summary>
''' Saves the report flag Eki_PdfFlag to the application's settings store. The first option saves 0
''' and anything else saves 1. Load reads it back with a default of 0.
''' </summary>
Public Class Dialog18

    '帳票印刷設定：液状化判定の帳票（ekijyou_prn が読む Eki_PdfFlag）
    '  0 = 補正前と補正後を表示、1 = 補正後のみ表示

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        If Opt_0101.Checked = True Then
            SaveSetting(ThisApp, "Settings", "Eki_PdfFlag", 0)
        Else
            SaveSetting(ThisApp, "Settings", "Eki_PdfFlag", 1)
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog18_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' If nothing is stored yet, the default of 0 selects the first option.
        If CInt(GetSetting(ThisApp, "Settings", "Eki_PdfFlag", 0)) = 0 Then
            Opt_0101.Checked = True
        Else
            Opt_0102.Checked = True
        End If

    End Sub

End Class
