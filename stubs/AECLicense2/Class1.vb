' Stand-in for the outside web licence library AECLicense2 (the licence server's client), which is
' not to be had here. It always refuses: no login, no lock, no session, no licence dates. Only
' getMd5Hash does real work (the MD5 hex digest of the password the program stores and sends).
Namespace AECLicense2
    Public Class Class1
        ' ログイン: 認証サーバーなし → 常に拒否 (-1 = 評価版)
        Public Function login1(ByVal ProgramNum As Long, ByVal PassName As String, ByVal Srial As String,
                               ByVal UserID As String, ByVal UserPass As String, ByVal UserName As String,
                               ByVal UserPcno As String, ByVal Mode As Integer) As Integer
            MsgBox("ライセンス認証サーバーは利用できません。認証できませんでした。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "ライセンス認証")
            Return -1
        End Function

        ' 期限取得: 認証されていないので何も返さない
        Public Sub ymd(ByVal ProgramNum As Long, ByVal PassName As String, ByVal Srial As String,
                       ByVal UserID As String, ByVal UserPass As String, ByVal UserName As String,
                       ByRef LMDate As String, ByRef TDDate As String, ByRef ModeFlag As Integer)
            LMDate = ""
            TDDate = ""
        End Sub

        ' 排他中か: 常に False
        Public Function lock(ByVal ProgramNum As Long, ByVal PassName As String, ByVal Srial As String,
                             ByVal UserID As String, ByVal UserPass As String, ByVal UserName As String) As Boolean
            Return False
        End Function

        ' 排他解除: 何もしない
        Public Sub Avoid(ByVal ProgramNum As Long, ByVal PassName As String, ByVal Srial As String,
                         ByVal UserID As String, ByVal UserPass As String, ByVal UserName As String)
        End Sub

        ' ログアウト: セッションなし → -1
        Public Function logout(ByVal ProgramNum As Long, ByVal PassName As String, ByVal Srial As String,
                               ByVal UserID As String, ByVal UserPass As String, ByVal UserName As String) As Integer
            Return -1
        End Function

        ' 利用時間: 常に False
        Public Function hms(ByVal ProgramNum As Long, ByVal PassName As String, ByVal Srial As String,
                            ByVal UserID As String, ByVal UserPass As String, ByVal UserName As String,
                            ByRef iForce As Long, ByRef sUser As String, ByVal ModeFlag As Integer) As Boolean
            Return False
        End Function

        ' MD5 ハッシュ (16進小文字32桁)
        Public Function getMd5Hash(ByVal input As String) As String
            Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
                Dim data As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(input))
                Dim sb As New System.Text.StringBuilder()
                For Each b As Byte In data
                    sb.Append(b.ToString("x2"))
                Next
                Return sb.ToString()
            End Using
        End Function
    End Class
End Namespace
