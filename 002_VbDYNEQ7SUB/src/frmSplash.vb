''' <summary>
''' Displays "Ver" followed by the SystemVer read during OnInitialize.
''' </summary>
Public NotInheritable Class frmSplash

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelVersion.Text = "Ver" & SystemVer
    End Sub

End Class
