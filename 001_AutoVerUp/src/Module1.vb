' Checks whether a newer release of the installed program is published and, unless told otherwise,
' shows the update form. Main sets the working directory to the executable's folder. It then reads
' the installed version from SYSVER.DAT and the names and URLs from AutoVerUp.inf into public
' fields that the rest of the program shares. With a "false" argument, check_msg1 first downloads
' the published version, optionally through a proxy setting read from the registry and decrypted
' by UnProtectedString, and compares it with VerNo. f_OpenUrl opens a URL in the default browser.
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net
Imports System.IO
Imports Microsoft.Win32

Module Module1

    'SHELL APIウィンドウサイズの列挙
    Const SW_SHOWNORMAL As Short = 1
    Const SW_SHOWMINIMIZED As Short = 2
    Const SW_SHOWMAXIMIZED As Short = 3
    ''' <summary>
    ''' Installed version string, taken from the first line of SYSVER.DAT and compared as text
    ''' against the downloaded version in check_msg1.
    ''' </summary>
    Public VerNo As String
    Public S_name As String
    Public S_url As String
    Public V_url As String
    Public D_url As String
    Public PROID As String
    Public vpath As String

    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Private Declare Function GetTickCount Lib "kernel32" () As Integer

    'プログラムの起動、外部の実行ファイルを起動する場合
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal cOperation As String, ByVal cFile As String, ByVal cParameters As String, ByVal cDirectory As String, ByVal lShowCmd As Integer) As Integer

    Public dlg As New System.Drawing.Size

    Public Sub Main()
        Dim tmpName As String
        Dim msg1 As Integer
        Dim des As StreamReader

        vpath = Application.StartupPath
        ' Makes the relative file names below resolve to the executable's folder rather than the
        ' directory the process was launched from.
        Directory.SetCurrentDirectory(vpath) ' Add 2019.1.17

        'SYSVER.DATファイルのバージョン情報を読み込み
        If My.Computer.FileSystem.FileExists("SYSVER.DAT") = False Then
            ' Without either data file the program ends silently and no form is shown.
            Exit Sub
        End If

        des = My.Computer.FileSystem.OpenTextFileReader("SYSVER.DAT", System.Text.Encoding.GetEncoding("shift_jis"))
        VerNo = des.ReadLine()
        des.Close()

        If My.Computer.FileSystem.FileExists("AutoVerUp.inf") = False Then
            Exit Sub
        End If

        des = My.Computer.FileSystem.OpenTextFileReader("AutoVerUp.inf", System.Text.Encoding.GetEncoding("shift_jis"))
        S_name = des.ReadLine()
        S_name = S_name.Replace("for Windows", "")
        PROID = des.ReadLine()
        tmpName = des.ReadLine()
        V_url = des.ReadLine()
        tmpName = des.ReadLine()
        D_url = tmpName.Replace("http:", "https:")
        tmpName = des.ReadLine()
        tmpName = des.ReadLine()
        tmpName = tmpName.Replace("http:", "https:")
        S_url = tmpName.Replace("rireki.htm", "rireki.htm")
        des.Close()

        ' A case-insensitive "false" argument runs the check first. When it returns 0, whether
        ' because no newer version exists or because the check failed, the process ends without
        ' showing Form1.
        For Each cmd As String In My.Application.CommandLineArgs
            If String.Compare(cmd, "false", True) = 0 Then
                msg1 = check_msg1()
                If msg1 = 0 Then
                    Application.Exit()
                    End
                End If
            End If
        Next

        Form1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Returns 1 when the first line served at V_url is greater than VerNo, otherwise 0; a network
    ''' failure is reported in a message box, sets exit code 5 and still returns 0.
    ''' </summary>
    Public Function check_msg1() As Integer
        check_msg1 = 0
        Dim ur1 As String = V_url
        Dim url As String
        Dim tmpName As String
        Dim msg1 As String
        Dim flag2 As Boolean = False
        Dim flag3 As Boolean = False
        Dim auth As String = ""
        Dim cred As String = ""
        Dim user As String = ""
        Dim pass As String = ""
        Dim pcode As String

        ' A missing key or value yields an empty string or Nothing, and VB treats both as equal to
        ' "", so no proxy is used.
        pcode = GetRegValue("Software\GARDENIA Applications\GARDENIALicense2", "PROXY")

        If pcode <> "" Then
            pcode = UnProtectedString(pcode)
            Dim stAryProxy() As String
            Dim pflag As String = ""

            stAryProxy = pcode.Split("※")
            pflag = stAryProxy(0)
            If pflag = "0" Then
                flag2 = False
            ElseIf pflag = "1" Then
                flag2 = True
                If stAryProxy(1) = "0" Then
                    flag3 = False
                Else
                    flag3 = True
                End If
                auth = stAryProxy(2)
                cred = stAryProxy(3)
                user = stAryProxy(4)
                pass = stAryProxy(5)
            ElseIf pflag = "2" Then
                flag2 = True
                ' Mode 2 takes the settings from FuncProxy instead; an empty auth afterwards
                ' disables the proxy, and an empty user skips credentials.
                ClassLibrary3.Class1.FuncProxy(auth, cred, user, pass)
                If auth = "" Then
                    flag2 = False
                Else
                    flag2 = True
                End If
                If user = "" Then
                    flag3 = False
                Else
                    flag3 = True
                End If
            End If
        End If

        Dim sjisEnc As Encoding
        sjisEnc = Encoding.GetEncoding("shift_jis")

        ' This setting applies to the whole process, so every later HTTPS request in it also uses
        ' TLS 1.2.
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim wc As System.Net.WebClient
        wc = New System.Net.WebClient
        wc.Encoding = sjisEnc
        wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
        Try
            If flag2 Then
                Dim proxy As IWebProxy
                proxy = New System.Net.WebProxy("http://" & auth & ":" & cred & "/")
                If flag3 Then
                    proxy.Credentials = New System.Net.NetworkCredential(user, pass)
                    wc.Proxy = proxy
                Else
                    wc.Proxy = proxy
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
            ' The tick count makes each request URL different, such as V_url?key=123456, so a
            ' cached response is not reused.
            url = ur1 & "?key=" & GetTickCount().ToString()
            tmpName = ""

            'データのダウンロード(テキストファイルをasciiエンコーディング)
            Dim byteArrData As Byte() = wc.DownloadData(url)
            Dim strResult As String = System.Text.Encoding.ASCII.GetString(byteArrData)

            '行末変換
            If (strResult.IndexOf(vbNewLine) > 0) Then
                ' Only the first line counts: "2.05\r\nnotes" becomes "2.05", and against a VerNo
                ' of "2.04" the text comparison makes the function return 1.
                strResult = strResult.Substring(0, strResult.IndexOf(vbNewLine))
            End If

            If strResult > VerNo Then
                check_msg1 = 1
            End If

        Catch ex As System.Net.WebException
            msg1 = "最新バージョン番号の取得ができませんでした." & vbCrLf &
            "下記に407エラーが表示される場合は【https://www.gardenia-soft.co.jp/】との通信を許可するか、プロキシ設定ツールを利用して認証情報を設定して下さい." & vbCrLf & vbCrLf &
            "[Status=" & ex.Status & ":" & ex.Message & "]"
            ' 内部で発生した例外がある場合はそれも表示 
            If ex.InnerException IsNot Nothing Then
                msg1 &= vbCrLf & "[" & ex.InnerException.Message & "]"
                If TypeOf ex.InnerException Is System.Net.Sockets.SocketException Then
                    msg1 &= vbCrLf & "[" &
                    CType(ex.InnerException, System.Net.Sockets.SocketException).ErrorCode & "]"
                End If
            End If
            'HTTPプロトコルエラーが発生した場合、HTTPステータスコードを表示 
            If ex.Status = System.Net.WebExceptionStatus.ProtocolError Then
                ' For HTTP errors such as a 407 from the proxy, the response status code and
                ' description are appended.
                msg1 &=
                    vbCrLf & "Status Code : " &
                    CType(CType(ex.Response, System.Net.HttpWebResponse).StatusCode, Integer)
                msg1 &=
                    vbCrLf & "Status Description : " &
                    CType(ex.Response, System.Net.HttpWebResponse).StatusDescription
            End If

            MsgBox(msg1, , "サーバー通信エラー")
            System.Environment.ExitCode = 5
            ' Application.Exit does not stop this method, so it returns 0 to Main, which then ends
            ' the process.
            Application.Exit()
        Catch ex As Exception
            msg1 = "最新バージョン番号の取得ができませんでした." & vbCrLf &
            "下記に407エラーが表示される場合は【https://www.gardenia-soft.co.jp/】との通信を許可するか、プロキシ設定ツールを利用して認証情報を設定して下さい." & vbCrLf & vbCrLf &
            "[" & ex.Message & "]"

            MsgBox(msg1, , "サーバー通信エラー")
            System.Environment.ExitCode = 5
            Application.Exit()
        Finally
            wc.Dispose()
        End Try
    End Function

    Public Function f_OpenUrl(ByRef p_URL As String, ByRef p_Form As System.Windows.Forms.Form) As Boolean
        '********************************************************************************
        '機能      : URLにて指定されたURLを既定のブラウザで開く。
        '返り値    : 正常 True,異常 False
        'p_URL     : 開くサイトのURL
        '********************************************************************************

        If IsDBNull(p_URL) Or Trim(p_URL) = "" Then
        Else
            ' A blank URL opens nothing; otherwise the trimmed text goes to ShellExecute with the
            ' Open verb, which starts the default handler in a normal window owned by p_Form.
            Dim urlTrim As String
            urlTrim = Trim(p_URL)
            ShellExecute(p_Form.Handle.ToInt32, "Open", urlTrim, "", "", SW_SHOWNORMAL)
        End If

    End Function

    ''' <summary>
    ''' Reads a string value under HKEY_CURRENT_USER; any exception, including the one raised when
    ''' OpenSubKey returns Nothing for a missing subkey, gives "".
    ''' </summary>
    Public Function GetRegValue(ByVal strSubKey As String, ByVal strName As String) As String
        Try
            Dim cu As RegistryKey
            'サブキーを読み取り用で開く
            cu = Registry.CurrentUser.OpenSubKey(strSubKey)
            '文字列の値を取得する
            GetRegValue = CType(cu.GetValue(strName), String)
            cu.Close()
        Catch ex As Exception
            GetRegValue = ""
        End Try

    End Function

    ''' <summary>
    ''' Decodes Base64, then removes DPAPI protection for the current Windows user with a fixed
    ''' entropy string; invalid Base64, data protected by another user or a different entropy all
    ''' return "".
    ''' </summary>
    Public Function UnProtectedString(ByVal strSrc As String) As String
        Try
            Dim input As Byte() = Convert.FromBase64String(strSrc)
            Dim optionalEntropy As Byte() = Encoding.UTF8.GetBytes("GARDENIA")
            Dim bytes As Byte() = ProtectedData.Unprotect(input, _
                optionalEntropy, DataProtectionScope.CurrentUser)
            UnProtectedString = Encoding.UTF8.GetString(bytes)
        Catch ex As Exception
            UnProtectedString = ""
        End Try
    End Function

End Module
