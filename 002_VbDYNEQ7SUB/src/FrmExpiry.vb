''' <summary>
''' Holds no state of its own; its only handler closes the form when the OK button is clicked.
''' </summary>
Public Class FrmExpiry
    '***************************************************************************************
    ' 機能：FrmExpiry
    '       使用期限の警告画面（Expiry_Msg から表示）
    '***************************************************************************************

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

End Class
