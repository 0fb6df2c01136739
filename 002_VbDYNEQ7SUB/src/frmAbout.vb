Public NotInheritable Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim tmp As String

        tmp = "(C)" + Format(1998, "")
        ' After 1998, a dash and the current year are appended, giving a span such as "(C)1998-"
        ' followed by this year.
        If 1998 <> Year(Now) Then
            tmp = tmp + "-" + Format(Year(Now), "")
        End If
        LabelCopyright.Text = tmp + "  (株)サンプル技研"

        Me.Text = My.Application.Info.Title + "のﾊﾞｰｼﾞｮﾝ情報"
        LabelVersion.Text = "ﾊﾞｰｼﾞｮﾝ　" & SystemVer

        ' An empty serial is shown as 12 spaces, so the brackets keep their width.
        If Srial_No = "" Then
            LabelSrial.Text = "ｼﾘｱﾙNo  [   " + Space(12) + "   ]"
        Else
            LabelSrial.Text = "ｼﾘｱﾙNo  [   " + Srial_No + "   ]"
        End If

        ' Mono draws no label text lower than the font's line: these 14 px labels grow about their centre.
        For Each l As Label In {LabelSrial, Label1, Label2, Label3}
            ' Inflating by 0,2 moves the top up 2 px and adds 4 px of height, so a 14 px label
            ' becomes 18 px.
            l.Bounds = Rectangle.Inflate(l.Bounds, 0, 2)
        Next
    End Sub

    Private Sub Bt_Srial_Click(sender As Object, e As EventArgs) Handles Bt_Srial.Click

        FrmSrial.ShowDialog()

        ' Srial_No is read again only after the modal dialog closes, because that dialog may have
        ' changed it.
        If Srial_No = "" Then
            LabelSrial.Text = "ｼﾘｱﾙNo  [   " + Space(12) + "   ]"
        Else
            LabelSrial.Text = "ｼﾘｱﾙNo  [   " + Srial_No + "   ]"
        End If
    End Sub

    Private Sub Bt_OK_Click(sender As Object, e As EventArgs) Handles Bt_OK.Click
        Me.Close()
    End Sub

#Region "Copyright_Click"
    Private Sub TextBox4_Click(sender As Object, e As EventArgs) Handles TextBox4.Click
        Dim Url As String
        Url = "https://www.sample.example/"
        ' The colour is set before opening, so it changes even when opening fails.
        TextBox4.ForeColor = Color.DarkMagenta

        Try
            ShellOpen(Url)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub
#End Region
End Class
