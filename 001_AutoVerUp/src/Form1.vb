' Fetches an update notice page and a plain-text message file over HTTP, parses their records into
' two grids, and offers ways to open each notice and to install a newer build. Form1_Shown clicks
' Button1 once, and Button1_Click reads the proxy setting, downloads both sources and passes each
' completed record to datagrid1_set or datagrid2_set. The click handlers read the URL, code and
' version back out of hidden grid columns to open a Dialog1 window or an external browser. Button4
' starts an asynchronous download through the shared downloadClient, whose completion handler
' starts the installer; exit code 5 marks a failed fetch and 3 an update handoff.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports ClassLibrary3
Imports System.Net
Imports System.Text
Friend Partial Class Form1
	Inherits System.Windows.Forms.Form

    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' GetTickCount returns milliseconds since system start; it is appended to request URLs only so
    ''' that each request carries a different query value.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" () As Integer


    '動的ダウンロード用
    Private downloadClient As System.Net.WebClient = Nothing

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
	End Sub
	
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
	End Sub
	
	
	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Text1.Text = ""
		Text2.Text = ""
		Text3.Text = ""
		
		Command1.Text = "実行"
		Check1.Text = "HTMLソース表示"
		
		DataGridView2.RowHeadersVisible = False
		DataGridView1.RowHeadersVisible = False

        '----- URLを設定
        Text1.Text = S_url
		
		'上部リストのスタイル設定
		'【DataGridView1】
		Me.Text = S_name & " Ver" & VerNo & " のお知らせ"
		' Header cells are looked up by column name, so a renamed designer column makes
		' Columns(...) return Nothing and this line throw.
		DataGridView1.Columns("Column1").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView1.Columns("Column2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView1.Columns("Column3").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView1.Columns("Column4").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Column5").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		'【DataGridView2】
		DataGridView2.Columns("D_Column1").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView2.Columns("D_Column3").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView2.Columns("D_Column4").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Clearing CurrentCell keeps the empty grids from showing a selected cell before any data
        ' is loaded.
        DataGridView1.CurrentCell = Nothing
		DataGridView2.CurrentCell = Nothing

		' defaultCellStyle and mouseCellStyle share Label1's font and differ only in color and
		' underline; the CellMouseEnter and CellMouseLeave handlers swap them onto the title
		' column so the title looks like a link.
		defaultCellStyle = New DataGridViewCellStyle
		defaultCellStyle.ForeColor = Color.Black

		Dim defaultFont As New Font( _
			Label1.Font, _
			FontStyle.Regular)
		defaultCellStyle.Font = defaultFont
		'マウスカーソルを乗せたときのセルのスタイル
		mouseCellStyle = New DataGridViewCellStyle
		mouseCellStyle.ForeColor = Color.Blue

		Dim underlineFont As New Font( _
			Label1.Font, _
			FontStyle.Underline)
		mouseCellStyle.Font = underlineFont
		
	End Sub
	
	Private Sub DispData(ByRef Html As Short)
	End Sub
	
    ''' <summary>
    ''' Appends one notice row to DataGridView1 by column index: 0 date, 1 version without "Ver", 2
    ''' title, 3 the fixed "表示" label, 4 status, 5 the URL opened on click, 6 code, 7 the raw
    ''' version used as an ID. The W_Cell objects are never added to the grid; only their Value is
    ''' copied into the row's own cells.
    ''' </summary>
    Private Sub datagrid1_set(ByVal version As String, ByVal mdate As String, ByVal code As String, ByVal title As String, ByVal t_url As String)
        ' Text2 ends up showing the version of the last record added by either set method.
        Text2.Text = version

        Dim R As Integer
        Dim W_Cell0 As New DataGridViewTextBoxCell             '日付
        Dim W_Cell1 As New DataGridViewTextBoxCell             'Ver
        Dim W_Cell2 As New DataGridViewTextBoxCell             'タイトル
        Dim W_Cell3 As New DataGridViewTextBoxCell             '詳細ボタン
        Dim W_Cell5 As New DataGridViewTextBoxCell             'URL
        Dim W_Cell6 As New DataGridViewTextBoxCell             'CODE
        Dim W_Cell7 As New DataGridViewTextBoxCell             'ID

        '新規行追加
        R = DataGridView1.Rows.Add()

        '日付
        W_Cell0.Value = mdate
        DataGridView1.Item(0, R).Value = W_Cell0.Value

        'Ver
        W_Cell1.Value = version.Replace("Ver", "")
        ' Only the "Ver" prefix text is removed, so "Ver2.1" is shown as "2.1".
        DataGridView1.Item(1, R).Value = W_Cell1.Value

        'タイトル
        If (code.Equals("1")) Then
            ' Code "1" marks an important notice; the prefix goes into the displayed title only,
            ' while column 6 keeps the raw code.
            title = "【重要】" & title
        End If

        W_Cell2.Value = title
        DataGridView1.Item(2, R).Value = W_Cell2.Value

        '詳細ボタン
        W_Cell3.Value = "表示"
        DataGridView1.Item(3, R).Value = W_Cell3.Value

        'URL
        W_Cell5.Value = t_url
        DataGridView1.Item(5, R).Value = W_Cell5.Value
        'Code
        W_Cell6.Value = code
        DataGridView1.Item(6, R).Value = W_Cell6.Value
        'ID
        W_Cell7.Value = version
        DataGridView1.Item(7, R).Value = W_Cell7.Value

        ' version is ByVal, so stripping "Ver" here changes only the local copy; column 7 already
        ' holds the original. With Option Strict Off, how VerNo and this string are compared
        ' depends on VerNo's declared type.
        version = CStr(version).Replace("Ver", "")
        ' The status reads 未更新 only when VerNo is less than the record's version; an equal version
        ' counts as 更新済.
        If (VerNo < version) Then
            Dim W_Cell10 As New DataGridViewTextBoxCell             '状態ボタン
            W_Cell10.Value = "未更新"
            DataGridView1.Item(4, R).Value = W_Cell10.Value
        Else
            Dim W_Cell10 As New DataGridViewTextBoxCell             '状態ボタン
            W_Cell10.Value = "更新済"
            DataGridView1.Item(4, R).Value = W_Cell10.Value
        End If

        ' Three color bands: newer and important (code "1") gives a pink row with red status text,
        ' newer only gives light cyan with red status text, and anything else a white row. The
        ' status cell keeps the ButtonFace background in every band so it reads as a button.
        If (VerNo < version) And code.Equals("1") Then
            DataGridView1.Item(4, R).Style.BackColor = SystemColors.ButtonFace
            DataGridView1.Item(4, R).Style.ForeColor = Color.Red
            DataGridView1.Item(4, R).Style.SelectionForeColor = Color.Red

            DataGridView1.Rows(R).DefaultCellStyle.ForeColor = Color.Black
            DataGridView1.Rows(R).DefaultCellStyle.BackColor = Color.Pink

        ElseIf (VerNo < version) Then
            DataGridView1.Item(4, R).Style.BackColor = SystemColors.ButtonFace
            DataGridView1.Item(4, R).Style.ForeColor = Color.Red
            DataGridView1.Item(4, R).Style.SelectionForeColor = Color.Red

            DataGridView1.Rows(R).DefaultCellStyle.ForeColor = Color.Black
            DataGridView1.Rows(R).DefaultCellStyle.BackColor = Color.LightCyan

        Else
            DataGridView1.Item(4, R).Style.BackColor = SystemColors.ButtonFace
            DataGridView1.Rows(R).DefaultCellStyle.ForeColor = Color.Black
            DataGridView1.Rows(R).DefaultCellStyle.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Appends to DataGridView2 using the same positions as DataGridView1 for columns 0 to 3, 5 and
    ''' 6, but leaves column 4 empty, writes no column 7 and stores the version unchanged.
    ''' DataGridView2_CellMouseClick later reads column 5 for the target and column 6 for the code.
    ''' </summary>
    Private Sub datagrid2_set(ByVal version As String, ByVal mdate As String, ByVal code As String, ByVal title As String, ByVal m_url As String)
        Text2.Text = version
        Dim R As Integer
        Dim W_Cell0 As New DataGridViewTextBoxCell             '日付
        Dim W_Cell1 As New DataGridViewTextBoxCell             'Ver
        Dim W_Cell2 As New DataGridViewTextBoxCell             'タイトル
        ' Only this button cell's Value is used; the grid's own cell type in column 3 decides how
        ' "表示" is drawn.
        Dim W_Cell3 As New DataGridViewButtonCell              '詳細ボタン
        Dim W_Cell5 As New DataGridViewTextBoxCell             'URL
        Dim W_Cell6 As New DataGridViewTextBoxCell             'CODE

        '新規行追加
        R = DataGridView2.Rows.Add()

        '日付
        W_Cell0.Value = mdate
        DataGridView2.Item(0, R).Value = W_Cell0.Value
        'タイトル
        W_Cell2.Value = title
        DataGridView2.Item(2, R).Value = W_Cell2.Value

        '詳細ボタン
        W_Cell3.Value = "表示"
        DataGridView2.Item(3, R).Value = W_Cell3.Value

        'URL
        W_Cell5.Value = m_url
        DataGridView2.Item(5, R).Value = W_Cell5.Value
        'Code
        W_Cell6.Value = code
        DataGridView2.Item(6, R).Value = W_Cell6.Value
        'Ver
        W_Cell1.Value = version
        DataGridView2.Item(1, R).Value = W_Cell1.Value

        DataGridView2.Rows(R).DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        DataGridView2.Rows(R).DefaultCellStyle.BackColor = System.Drawing.Color.White
    End Sub

    'ツールバーの[閉じる]メニュー用
    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    ''' <summary>
    ''' Reloads both grids from scratch. The grids stay hidden and the button disabled while
    ''' loading; they are shown and the button re-enabled only after both fetches succeed, since
    ''' every error path exits the application first.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False
        Text2.Text = ""
        Text3.Text = ""
        Dim i As Integer
        Dim AutoUpdateFlag As Boolean
        AutoUpdateFlag = False
        Dim TestURL As String = Text1.Text

        DataGridView1.Visible = False
        DataGridView2.Visible = False
        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()

        'プロキシ
        Dim ProxyUse As Boolean = False
        Dim ProxyAuth As Boolean = False
        Dim ProxyAddress As String = ""
        Dim ProxyPort As String = ""
        Dim ProxyID As String = ""
        Dim ProxyPass As String = ""
        Dim pstr As String

        ' The stored PROXY value is passed through UnProtectedString and split on "※". Field 0
        ' selects the mode: "0" no proxy; "1" manual, with field 1 as the auth flag ("0" means
        ' none) and fields 2 to 5 as address, port, user and password; "2" values filled in by
        ' FuncProxy. Mode "1" needs at least six fields, or the indexing throws outside any Try.
        ' Another mode value, or an empty registry value, leaves the proxy off.
        pstr = GetRegValue("Software\GARDENIA Applications\GARDENIALicense2", "PROXY")
        If pstr <> "" Then
            pstr = UnProtectedString(pstr)
            Dim field() As String
            field = pstr.Split("※"c)
            Select Case field(0)
                Case "0"
                    'Proxyを使用しない
                    ProxyUse = False

                Case "1"
                    '手動設定
                    ProxyUse = True
                    If field(1) = "0" Then
                        ProxyAuth = False
                    Else
                        ProxyAuth = True
                    End If
                    ProxyAddress = field(2)
                    ProxyPort = field(3)
                    ProxyID = field(4)
                    ProxyPass = field(5)

                Case "2"
                    'Proxy設定自動取得UP
                    ProxyUse = True
                    ' After FuncProxy, the address and user decide the flags: an empty address
                    ' turns the proxy back off, and an empty user means no credentials.
                    ClassLibrary3.Class1.FuncProxy(ProxyAddress, ProxyPort, ProxyID, ProxyPass)
                    If ProxyAddress = "" Then
                        ProxyUse = False
                    Else
                        ProxyUse = True
                    End If
                    If ProxyID = "" Then
                        ProxyAuth = False
                    Else
                        ProxyAuth = True
                    End If
            End Select
        End If

        Dim url As String
        Dim rtn As String
        Dim items As String()
        Dim DataMode As Boolean


        ' DownloadString decodes the response with this Shift_JIS encoding. SecurityProtocol is
        ' process-wide, so TLS 1.2 also applies to the later installer download.
        Dim enc As Encoding = Encoding.GetEncoding("shift_jis")
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim wc As New System.Net.WebClient
        wc.Encoding = enc
        wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
        Dim proxy As IWebProxy
        Try
            If ProxyUse Then
                proxy = New WebProxy("http://" & ProxyAddress & ":" & ProxyPort & "/")
                If ProxyAuth Then
                    proxy.Credentials = New NetworkCredential(ProxyID, ProxyPass)
                    wc.Proxy = proxy
                Else
                    wc.Proxy = proxy
                End If
            End If
            ' Lets the form repaint with the grids hidden before the blocking download starts.
            Application.DoEvents()

            '--------------------------------------------------------------------------------------
            '   メッセージ
            '--------------------------------------------------------------------------------------
            url = TestURL & "?key=" & GetTickCount().ToString

            rtn = ""
            ' DownloadString blocks the UI thread until the whole response has arrived.
            rtn = wc.DownloadString(url)

            Dim lines() As String
            Dim Lno As Integer
            Dim u_date As String
            Dim u_ver As String
            Dim u_title As String
            Dim u_code As String
            Dim u_url As String
            Lno = -1
            u_date = ""
            u_ver = ""
            u_title = ""
            u_code = ""
            u_url = ""

            If url.IndexOf("file:///") = -1 Then
                ' CRLFで分割
                lines = Split(rtn, Chr(13) & Chr(10))
            Else
                ' LFで分割
                lines = Split(rtn, Chr(10))
            End If
            ' A line equal to "<!--#message-->" starts a record by setting Lno to 0. Each field
            ' line adds its own weight (version 1, date 2, code 3, title 4, url 5), so Lno reaches
            ' 15 once all five have been seen, in any order. Lines outside a record leave Lno at
            ' -1 and are skipped. A repeated field adds its weight again, so the total no longer
            ' proves that all five were present.
            For i = 0 To UBound(lines)
                rtn = lines(i)
                If rtn.Equals("<!--#message-->") Then
                    Lno = 0
                End If
                If Lno >= 0 Then
                    If rtn.IndexOf("id=" & Chr(34) & "version" & Chr(34)) <> -1 Then
                        ' The value is everything after the first value=" with "> removed: <input
                        ' id="version" value="Ver2.1"> yields Ver2.1. If value=" is absent,
                        ' IndexOf gives -1 and the substring starts at index 6 of the line.
                        u_ver = rtn.Substring(rtn.IndexOf("value=" & Chr(34)) + Len("value=" & Chr(34)))
                        u_ver = u_ver.Replace(Chr(34) & ">", "")
                        Lno += 1
                    ElseIf rtn.IndexOf("id=" & Chr(34) & "date" & Chr(34)) <> -1 Then
                        u_date = rtn.Substring(rtn.IndexOf("value=" & Chr(34)) + Len("value=" & Chr(34)))
                        u_date = u_date.Replace(Chr(34) & ">", "")
                        Lno += 2
                    ElseIf rtn.IndexOf("id=" & Chr(34) & "code" & Chr(34)) <> -1 Then
                        u_code = rtn.Substring(rtn.IndexOf("value=" & Chr(34)) + Len("value=" & Chr(34)))
                        u_code = u_code.Replace(Chr(34) & ">", "")
                        Lno += 3
                    ElseIf rtn.IndexOf("id=" & Chr(34) & "title" & Chr(34)) <> -1 Then
                        u_title = rtn.Substring(rtn.IndexOf("value=" & Chr(34)) + Len("value=" & Chr(34)))
                        u_title = u_title.Replace(Chr(34) & ">", "")
                        Lno += 4
                    ElseIf rtn.IndexOf("id=" & Chr(34) & "url" & Chr(34)) <> -1 Then
                        u_url = rtn.Substring(rtn.IndexOf("value=" & Chr(34)) + Len("value=" & Chr(34)))
                        u_url = u_url.Replace(Chr(34) & ">", "")
                        Lno += 5

                    End If

                    ' Code "2" goes to DataGridView2 with the page URL, code "5" to DataGridView2
                    ' with its own url field, and any other code to DataGridView1 with the page
                    ' URL. Resetting Lno to -1 ignores lines until the next marker.
                    If Lno = 15 Then
                        '----- A/S以外の部分の表示
                        If u_code.Equals("2") Then
                            datagrid2_set(u_ver, u_date, u_code, u_title, url)
                        ElseIf u_code.Equals("5") Then
                            datagrid2_set(u_ver, u_date, u_code, u_title, u_url)
                        Else
                            datagrid1_set(u_ver, u_date, u_code, u_title, url)
                        End If

                        Lno = -1
                    End If
                End If
                ' Keeps the form responsive while a long response is parsed.
                Application.DoEvents()
            Next i

            ' Turning off AllowUserToAddRows drops the blank entry row so that RowCount counts
            ' only notices; Item(0, 0) is read only when a row exists, because on an empty grid it
            ' throws.
            DataGridView1.AllowUserToAddRows = False
            If DataGridView1.RowCount > 0 Then
                DataGridView1.CurrentCell = DataGridView1.Item(0, 0)
            End If

        Catch ex As Net.WebException
            ' The message gathers the WebException status and text, any inner exception text, the
            ' socket error code when the inner exception is a SocketException, and for
            ' ProtocolError the HTTP status code and description taken from the response. Exit
            ' code 5 marks the failed fetch.
            Dim msg As String
            msg = "お知らせの取得ができませんでした." & vbCrLf & _
                  "下記に407エラーが表示される場合は【https://www.vendor-notice.example/】との通信を許可するか、プロキシ設定ツールを利用して認証情報を設定して下さい." & vbCrLf & vbCrLf & _
            "[" & "Status=" & ex.Status & ":" & ex.Message & "]"

            If Not ex.InnerException Is Nothing Then
                msg = msg & vbCrLf & "[" & ex.InnerException.Message & "]"
                If TypeOf ex.InnerException Is System.Net.Sockets.SocketException Then
                    msg = msg & vbCrLf & "[" & CType(ex.InnerException, System.Net.Sockets.SocketException).ErrorCode & "]"
                End If
            End If
            If ex.Status = WebExceptionStatus.ProtocolError Then
                msg = msg & vbCrLf & "Status Code : " & CType(ex.Response, System.Net.HttpWebResponse).StatusCode
                msg = msg & vbCrLf & "Status Description : " & CType(ex.Response, System.Net.HttpWebResponse).StatusDescription
            End If

            MsgBox(msg, MsgBoxStyle.OkOnly, "サーバー通信エラー")
            System.Environment.ExitCode = 5
            Application.Exit()
            Exit Sub
        Catch ex As Exception
            Dim msg As String
            msg = "お知らせの取得ができませんでした." & vbCrLf & _
                  "下記に407エラーが表示される場合は【https://www.vendor-notice.example/】との通信を許可するか、プロキシ設定ツールを利用して認証情報を設定して下さい." & vbCrLf & vbCrLf & _
            "[" & ex.Message & "]"
            MsgBox(msg, MsgBoxStyle.OkOnly, "サーバー通信エラー")
            System.Environment.ExitCode = 5
            Application.Exit()
            Exit Sub
        Finally
            wc.Dispose()
        End Try

        '--------------------------------------------------------------------------------------
        '   共通
        '--------------------------------------------------------------------------------------
        Dim Rtn_i As Integer
        Dim Rtn_Data As String
        TestURL = Text1.Text
        Dim strfield As String()
        strfield = Split(TestURL, "/")
        Rtn_Data = strfield(0) & "//"
        For Rtn_i = 2 To UBound(strfield) - 2
            Rtn_Data = Rtn_Data & strfield(Rtn_i) & "/"
        Next
        TestURL = Rtn_Data & "notice/"

        Try

            Application.DoEvents()

            '--------------------------------------------------------------------------------------
            '   メッセージ
            '--------------------------------------------------------------------------------------
            url = TestURL & "message.txt?key=" & GetTickCount().ToString

            rtn = ""
            rtn = wc.DownloadString(url)

            Dim lines() As String
            Dim Lno As Integer
            Dim u_date As String
            Dim u_ver As String
            Dim u_title As String
            Dim u_code As String
            Dim u_url As String
            Lno = -1
            u_date = ""
            u_ver = ""
            u_title = ""
            u_code = ""
            u_url = ""

            If url.IndexOf("file:///") = -1 Then
                ' CRLFで分割
                lines = Split(rtn, Chr(13) & Chr(10))
            Else
                ' LFで分割
                lines = Split(rtn, Chr(10))
            End If
            ' A line that equals "message" after Trim opens a record, and field lines take the
            ' form name,value. The weights date 1, code 2, title 3 and url 4 add up to 10. date
            ' and code must start the line, while title and url may appear anywhere in it; the
            ' checks run in that order, so a url line containing "title" counts as a title.
            For i = 0 To UBound(lines)
                rtn = Trim(lines(i))
                If rtn.Equals("message") Then
                    Lno = 0
                End If
                If Lno >= 0 Then
                    If rtn.StartsWith("date") Then
                        ' The value is everything after the first comma: "code,2" gives "2". With
                        ' no comma, IndexOf returns -1 and the whole line is taken.
                        u_date = rtn.Substring(rtn.IndexOf(",") + 1)
                        Lno += 1
                    ElseIf rtn.StartsWith("code") Then
                        u_code = rtn.Substring(rtn.IndexOf(",") + 1)
                        Lno += 2
                    ElseIf rtn.IndexOf("title") <> -1 Then
                        u_title = rtn.Substring(rtn.IndexOf(",") + 1)
                        Lno += 3
                    ElseIf rtn.IndexOf("url") <> -1 Then
                        u_url = rtn.Substring(rtn.IndexOf(",") + 1)
                        Lno += 4
                    End If
                    Application.DoEvents()

                    ' This format has no version line, so u_ver is still the empty string set
                    ' above, and every record goes to DataGridView2 with its own url field.
                    If Lno = 10 Then
                        datagrid2_set(u_ver, u_date, u_code, u_title, u_url)
                        Lno = -1
                    End If

                End If
            Next i

            DataGridView2.AllowUserToAddRows = False
            If DataGridView2.RowCount > 0 Then
                DataGridView2.CurrentCell = DataGridView2.Item(0, 0)
            End If

        Catch ex As Net.WebException
            Dim msg As String
            ' Same report pattern as the first fetch, but under a connection-failure heading.
            msg = "ライセンスサーバーに接続できませんでした." & vbCrLf & _
            "[" & "Status=" & ex.Status & ":" & ex.Message & "]"
            If Not ex.InnerException Is Nothing Then
                msg = msg & vbCrLf & "[" & ex.InnerException.Message & "]"
                If TypeOf ex.InnerException Is System.Net.Sockets.SocketException Then
                    msg = msg & vbCrLf & "[" & CType(ex.InnerException, System.Net.Sockets.SocketException).ErrorCode & "]"
                End If
            End If

            If ex.Status = WebExceptionStatus.ProtocolError Then
                msg = msg & vbCrLf & "Status Code : " & CType(ex.Response, System.Net.HttpWebResponse).StatusCode
                msg = msg & vbCrLf & "Status Description : " & CType(ex.Response, System.Net.HttpWebResponse).StatusDescription
            End If

            MsgBox(msg, MsgBoxStyle.OkOnly, "サーバー通信エラー")
            System.Environment.ExitCode = 5
            Application.Exit()

            Exit Sub
        Catch ex As Exception
            MsgBox("お知らせの取得ができませんでした." & vbCrLf & "[" & ex.Message & "]", MsgBoxStyle.OkOnly, "サーバー通信エラー")
            System.Environment.ExitCode = 5
            Application.Exit()
            Exit Sub
        Finally
            wc.Dispose()
        End Try

        ' Setting SelectionBackColor to the cell's inherited back color draws the current first
        ' cell in its row color instead of the selection highlight, so a pink row stays pink.
        Dim cell As System.Windows.Forms.DataGridViewCell
        If DataGridView1.RowCount > 0 Then
            cell = DataGridView1(0, 0)
            cell.Style.SelectionBackColor = cell.InheritedStyle.BackColor
            DataGridView1.CurrentCell = cell
        End If

        If DataGridView2.RowCount > 0 Then
            cell = DataGridView2(0, 0)
            cell.Style.SelectionBackColor = cell.InheritedStyle.BackColor
            DataGridView2.CurrentCell = cell
        End If

        DataGridView1.Visible = True
        DataGridView2.Visible = True
        Button1.Enabled = True
        Exit Sub
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    '初回表示時に更新する
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' PerformClick runs Button1_Click to completion, so both fetches finish before this
        ' handler continues.
        Button1.PerformClick()
        Application.DoEvents()
        ' A fetch error's Application.Exit has closed the form here, and Mono would go on to show it modal:
        ' the program ends here with the exit code that the error set.
        If IsDisposed Then Environment.Exit(Environment.ExitCode)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' End terminates at once after Application.Exit has asked the forms to close.
        Application.Exit()
        End

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim ks As Object
        Dim OpenForm As System.Windows.Forms.Form
        Dim OpenURL As String = "https://www.vendor-notice.example/"

        ' The link's fixed site address is passed to f_OpenUrl with this form as the second
        ' argument.
        OpenForm = Me
        ks = f_OpenUrl(OpenURL, OpenForm)
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub

    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
    End Sub

    'マウスホバー時のスタイル
    Private Sub DataGridView1_CellMouseMove(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
        Handles DataGridView1.CellMouseMove

        'セル上の場合はカーソルを手の形、セル以外の場合は矢印にする
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            ' The hand appears over any data cell; headers report index -1 and restore the arrow.
            DataGridView1.Cursor = Cursors.Hand
        Else
            DataGridView1.Cursor = Cursors.Arrow
        End If
    End Sub

    'マウスホバー時のスタイル
    Private Sub DataGridView2_CellMouseMove(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
        Handles DataGridView2.CellMouseMove

        'セル上の場合はカーソルを手の形、セル以外の場合は矢印にする
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            DataGridView2.Cursor = Cursors.Hand
        Else
            DataGridView2.Cursor = Cursors.Arrow
        End If
    End Sub

    '0:更新日
    '1:Ver
    '2:タイトル
    '3:詳細
    '4:更新ボタン
    '5:URL
    'クリック処理
    Private Sub DataGridView1_CellMouseClick(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

        Dim ugkey As Integer
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            ' sender is late-bound under Option Strict Off, so rows and cells resolve at run time.
            ' Column 5 holds the target, and a row without one does nothing; Text4 gets column 7,
            ' the version with "Ver" kept.
            Dim url As String = sender.rows(e.RowIndex).cells(5).value
            If url Is Nothing Then
                Exit Sub
            Else
                Text4.Text = sender.rows(e.RowIndex).cells(7).value
            End If
            Dim newWindow As New Dialog1()

            ' New Uri throws UriFormatException for a relative or malformed string, and nothing
            ' here catches it.
            newWindow.WebBrowser1.Navigate(New Uri(url))
            ' The title joins column 0 and the stripped version in column 1, so date D and version
            ' "2.1" give "D のお知らせ Ver2.1".
            newWindow.Text = sender.rows(e.RowIndex).cells(0).value + " のお知らせ Ver" + sender.rows(e.RowIndex).cells(1).value

            ' dlg carries the last dialog size between openings: sizes that are not positive are
            ' ignored, and after the modal dialog closes its final size is saved for the next one.
            If dlg.Height > 0 Then
                newWindow.Height = dlg.Height
            End If
            If dlg.Width > 0 Then
                newWindow.Width = dlg.Width
            End If

            newWindow.ShowDialog()
            dlg.Height = newWindow.Height
            dlg.Width = newWindow.Width

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' after its size has been read.
            newWindow.Dispose()
        End If
    End Sub

    '0:更新日
    '1:Ver
    '2:タイトル
    '3:詳細
    '4:更新ボタン
    '5:URL
    'マウスクリック
    Private Sub DataGridView2_CellMouseClick(ByVal sender As System.Object, _
       ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseClick

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            Dim ugkey As Integer

            ' Only columns 0 to 3 open anything. Column 6 goes through Val, so "5" becomes 5 and a
            ' non-numeric code becomes 0 and does nothing. Code 5 hands the URL to f_OpenUrl, and
            ' code 2 puts the version in Text4 and shows the URL in a Dialog1 window titled with
            ' the date.
            Select Case e.ColumnIndex
                Case 0, 1, 2, 3
                    'タイトル、詳細押下時に詳細表示
                    Dim url As String = sender.rows(e.RowIndex).cells(5).value
                    ugkey = Val(sender.rows(e.RowIndex).cells(6).value)

                    If url Is Nothing Then
                        Exit Sub
                    Else
                        If ugkey = 5 Then
                            Dim ks As Object
                            Dim OpenForm As System.Windows.Forms.Form
                            OpenForm = Me
                            ks = f_OpenUrl(url, OpenForm)
                        ElseIf ugkey = 2 Then
                            Text4.Text = sender.rows(e.RowIndex).cells(1).value

                            Dim newWindow As New Dialog1()

                            newWindow.WebBrowser1.Navigate(New Uri(url))
                            newWindow.Text = sender.rows(e.RowIndex).cells(0).value + " のお知らせ"

                            If dlg.Height > 0 Then
                                newWindow.Height = dlg.Height
                            End If
                            If dlg.Width > 0 Then
                                newWindow.Width = dlg.Width
                            End If

                            newWindow.ShowDialog()
                            dlg.Height = newWindow.Height
                            dlg.Width = newWindow.Width

                            newWindow.Dispose()
                        End If
                    End If

                Case 4
                    '更新ボタン
                    ugkey = 1
            End Select
        End If
    End Sub
    'マウスエンター
    Private mouseCellStyle As DataGridViewCellStyle
    ''' <summary>
    ''' Both styles are built in Form1_Load and assigned to title cells of either grid by the hover
    ''' handlers.
    ''' </summary>
    Private defaultCellStyle As DataGridViewCellStyle

    'マウスリープ
    Private Sub DataGridView2_CellMouseLeave(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellMouseLeave

        ' Leaving any cell of a row resets that row's title (column 2) to the plain style and
        ' clears its selection.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            DataGridView2(2, e.RowIndex).Style = Me.defaultCellStyle
            DataGridView2(2, e.RowIndex).Selected = False
        End If
    End Sub

    'マウスリープ
    Private Sub DataGridView1_CellMouseLeave(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave

        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            DataGridView1(2, e.RowIndex).Style = Me.defaultCellStyle
            DataGridView1(2, e.RowIndex).Selected = False
            ' DataGridView1 also deselects the status column, so the status cell does not stay
            ' highlighted after the pointer moves on.
            DataGridView1(4, e.RowIndex).Selected = False
        End If

    End Sub

    Private Sub DataGridView1_MouseLeave(sender As Object, e As EventArgs) Handles DataGridView1.MouseLeave
    End Sub

    Private Sub DataGridView2_CellMouseEnter(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellMouseEnter

        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            ' Entering any cell of a row underlines that row's title in blue, so the whole row
            ' acts as the link; moving within a row fires Leave then Enter, which restores the
            ' underline.
            DataGridView2(2, e.RowIndex).Style = mouseCellStyle
        End If

    End Sub

    Private Sub DataGridView1_CellMouseEnter(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter

        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            DataGridView1(2, e.RowIndex).Style = Me.mouseCellStyle
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim result As DialogResult = MessageBox.Show(
    "最新版ダウンロードのためWebブラウザを起動します。『最新版ダウンロードはこちら』よりSETUP.EXEをダウンロードしてインストールを行ってください。" & vbCrLf &
    "なお、最新版に更新する際は本プログラムを終了します。宜しいですか？", _
        "最新版へ更新",
        MessageBoxButtons.YesNo,
        MessageBoxIcon.Asterisk,
        MessageBoxDefaultButton.Button1
        )
        ' On Yes, exit code 3 is set and the notice page in Text1 is handed to f_OpenUrl for a
        ' manual download before the application exits.
        If result = System.Windows.Forms.DialogResult.Yes Then
            System.Environment.ExitCode = 3
            Dim ks As Object
            ks = f_OpenUrl(Text1.Text, Me)
            Application.Exit()
        End If


    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim taiki As Integer
        ' File.Delete does nothing when the file is absent. The relative name resolves against the
        ' current directory at this moment, which comes before the SetCurrentDirectory(vpath)
        ' below, and any exception here is outside the Try.
        IO.File.Delete("UPDATE.exe")

        Dim deltaFilePath As String

        'プロキシ
        Dim ProxyUse As Boolean = False
        Dim ProxyAuth As Boolean = False
        Dim ProxyAddress As String = ""
        Dim ProxyPort As String = ""
        Dim ProxyID As String = ""
        Dim ProxyPass As String = ""
        Dim pstr As String

        ' Same proxy decoding as in Button1_Click; the result only sets wc.Proxy, which is then
        ' copied to downloadClient.
        pstr = GetRegValue("Software\GARDENIA Applications\GARDENIALicense2", "PROXY")
        If pstr <> "" Then
            pstr = UnProtectedString(pstr)
            Dim field() As String
            field = pstr.Split("※"c)
            Select Case field(0)
                Case "0"
                    'Proxyを使用しない
                    ProxyUse = False

                Case "1"
                    '手動設定
                    ProxyUse = True
                    If field(1) = "0" Then
                        ProxyAuth = False
                    Else
                        ProxyAuth = True
                    End If
                    ProxyAddress = field(2)
                    ProxyPort = field(3)
                    ProxyID = field(4)
                    ProxyPass = field(5)

                Case "2"
                    'Proxy設定自動取得UP
                    ProxyUse = True
                    ClassLibrary3.Class1.FuncProxy(ProxyAddress, ProxyPort, ProxyID, ProxyPass)
                    If ProxyAddress = "" Then
                        ProxyUse = False
                    Else
                        ProxyUse = True
                    End If
                    If ProxyID = "" Then
                        ProxyAuth = False
                    Else
                        ProxyAuth = True
                    End If
            End Select
        End If

        Dim enc As Encoding = Encoding.GetEncoding("shift_jis")
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

        Dim wc As New System.Net.WebClient
        wc.Encoding = enc
        wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
        Dim proxy As IWebProxy
        Try
            If ProxyUse Then
                proxy = New WebProxy("http://" & ProxyAddress & ":" & ProxyPort & "/")
                If ProxyAuth Then
                    proxy.Credentials = New NetworkCredential(ProxyID, ProxyPass)
                    wc.Proxy = proxy
                Else
                    wc.Proxy = proxy
                End If
            End If
            Application.DoEvents()

            Dim localFileName As String = "UPDATE.exe"

            ' The relative file name given to DownloadFileAsync resolves against vpath, the same
            ' directory that the completion handler switches to before starting UPDATE.exe.
            System.IO.Directory.SetCurrentDirectory(vpath)

            ' A malformed D_url makes New Uri throw inside the Try, and the general catch reports
            ' it.
            Dim fromUrl As New Uri(D_url)
            If (downloadClient Is Nothing) Then
                downloadClient = New System.Net.WebClient()
                AddHandler downloadClient.DownloadProgressChanged, AddressOf downloadClient_DownloadProgressChanged
                AddHandler downloadClient.DownloadFileCompleted, AddressOf downloadClient_DownloadFileCompleted
            End If
            downloadClient.Proxy = wc.Proxy
            ' While the download runs, Button3 and Button4 are hidden and Button5 is shown; the
            ' completion handler and both catch blocks restore them. Hiding Button4 also prevents
            ' a second start while the client is busy, which WebClient rejects.
            Button4.Visible = False
            Button3.Visible = False
            Button5.Visible = True
            ' DownloadFileAsync returns at once. Failures during the transfer arrive in
            ' downloadClient_DownloadFileCompleted; the catch blocks see only failures raised
            ' while starting.
            downloadClient.DownloadFileAsync(fromUrl, localFileName)

        Catch ex As Net.WebException
            Dim msg As String
            msg = "Setup.exeのダウンロードができませんでした." & vbCrLf & _
            "[" & "Status=" & ex.Status & ":" & ex.Message & "]" & vbCrLf & "手動更新をご利用ください"
            If Not ex.InnerException Is Nothing Then
                msg = msg & vbCrLf & "[" & ex.InnerException.Message & "]"
                If TypeOf ex.InnerException Is System.Net.Sockets.SocketException Then
                    msg = msg & vbCrLf & "[" & CType(ex.InnerException, System.Net.Sockets.SocketException).ErrorCode & "]"
                End If
            End If

            If ex.Status = WebExceptionStatus.ProtocolError Then
                msg = msg & vbCrLf & "Status Code : " & CType(ex.Response, System.Net.HttpWebResponse).StatusCode
                msg = msg & vbCrLf & "Status Description : " & CType(ex.Response, System.Net.HttpWebResponse).StatusDescription
            End If
            MsgBox(msg, MsgBoxStyle.OkOnly, "最新版へ更新")
            Button4.Visible = True
            Button3.Visible = True
            Button5.Visible = False
            Exit Sub

        Catch ex As Exception
            Dim msg As String
            msg = "Setup.exeのダウンロードができませんでした." & vbCrLf & _
                   "[" & ex.Message & "]" & vbCrLf & "手動更新をご利用ください"
            MsgBox(msg, MsgBoxStyle.OkOnly, "最新版へ更新")
            Button4.Visible = True
            Button3.Visible = True
            Button5.Visible = False
            Exit Sub
        Finally
        End Try

    End Sub

    Private Sub downloadClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ' The event is raised through the synchronization context captured when DownloadFileAsync
        ' was called from the UI thread, so the bar can be set directly from ProgressPercentage,
        ' which runs from 0 to 100.
        Console.WriteLine("{0}% ({1}byte 中 {2}byte) ダウンロードが終了しました。", e.ProgressPercentage, e.TotalBytesToReceive, e.BytesReceived)
        '進捗をProgressBar1に表示する
        ProgressBar1.Value = e.ProgressPercentage

    End Sub

    'WebClientのDownloadFileAsyncが完了するか中止されたときに発生
    Private Sub downloadClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' The buttons are restored first, so every outcome returns the form to its idle layout. A
        ' cancel from Button5 only logs, and a transfer error shows a message.
        Button4.Visible = True
        Button3.Visible = True
        Button5.Visible = False
        If e.Cancelled Then
            Console.WriteLine("キャンセルされました。")
        ElseIf Not e.Error Is Nothing Then
            Console.WriteLine("エラー:{0}", e.Error.Message)
            MsgBox("Setup.exeのダウンロードができませんでした." & vbCrLf & "[" & e.Error.Message & "]" & vbCrLf & "手動更新をご利用ください", MsgBoxStyle.OkOnly, "最新版へ更新")
            Exit Sub
        Else
            Console.WriteLine("ダウンロードが完了しました。")
            Button4.Text = "ダウンロード完了"
            Dim result As DialogResult = MessageBox.Show(
                    "セットアップを開始します",
                            "最新版へ更新",
                            MessageBoxButtons.OKCancel,
                            MessageBoxIcon.Asterisk,
                            MessageBoxDefaultButton.Button1
                            )

            ' On OK, exit code 3 is set and the working directory becomes vpath, so the relative
            ' "UPDATE.exe" is the file just downloaded; it is started with the quoted argument
            ' "/SILENT" before the application exits. Cancel keeps the file and restores Button4's
            ' caption.
            If (result = System.Windows.Forms.DialogResult.OK) Then
                System.Environment.ExitCode = 3

                System.IO.Directory.SetCurrentDirectory(vpath)

                System.Diagnostics.Process.Start("UPDATE.exe", Chr(34) & "/SILENT" & Chr(34))
                Application.Exit()

            End If
            Button4.Text = "自動更新"
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If (Not downloadClient Is Nothing) Then
            ' CancelAsync makes downloadClient_DownloadFileCompleted run with e.Cancelled set;
            ' with no download ever started, downloadClient is Nothing and the click does nothing.
            downloadClient.CancelAsync()
        End If

    End Sub
End Class
