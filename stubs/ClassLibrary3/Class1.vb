' Stand-in for the outside proxy library ClassLibrary3, which is not to be had here.
' FuncProxy reports this machine's proxy settings from the http_proxy environment variable
' (http://[user[:pass]@]host[:port]/), and empty strings when there is none.
Namespace ClassLibrary3
    Public Class Class1
        Public Shared Sub FuncProxy(ByRef host As String, ByRef port As String, ByRef user As String, ByRef pass As String)
            host = "" : port = "" : user = "" : pass = ""
            Dim setting As String = Environment.GetEnvironmentVariable("http_proxy")
            If String.IsNullOrEmpty(setting) Then setting = Environment.GetEnvironmentVariable("HTTP_PROXY")
            If String.IsNullOrEmpty(setting) Then Exit Sub
            If Not setting.Contains("://") Then setting = "http://" & setting
            Dim proxy As New Uri(setting)
            host = proxy.Host
            port = proxy.Port.ToString()
            If proxy.UserInfo <> "" Then
                Dim parts() As String = proxy.UserInfo.Split(":"c)
                user = Uri.UnescapeDataString(parts(0))
                If parts.Length > 1 Then pass = Uri.UnescapeDataString(parts(1))
            End If
        End Sub
    End Class
End Namespace
