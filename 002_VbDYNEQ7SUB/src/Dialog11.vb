' Shows the image from Form1's Pic_柱状図 picture box when the dialog loads, and closes with OK or
' Cancel as its DialogResult.
Partial Public Class Dialog11

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assigns the same Image object rather than a copy, so both picture boxes share one
        ' bitmap.
        Pic_柱状図.Image = Form1.Pic_柱状図.Image
    End Sub
End Class
