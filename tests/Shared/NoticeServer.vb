' Serves fixed answers to the updater on a local HttpListener, from a background thread that the
' constructor starts. Version, Download and SlowDownload are read each time a request is served,
' so values set in an object initializer after New apply to every request the program makes. Page
' and Message go out as Shift-JIS, the version text as ASCII, and unknown paths get 404 with an
' empty body. Dispose closes the listener, which ends the serving loop.
Imports System.Net
Imports System.Text
Imports System.Threading

' The update server that AutoVerUp.inf points at (127.0.0.1:18080), serving what the test sets:
' the version text, the notice page, notice/message.txt and the download.
Public Class NoticeServer
    Implements IDisposable
    ''' <summary>
    ''' Sent with a trailing CRLF as the whole body of the version text.
    ''' </summary>
    Public Version As String = "7.2.0"
    ''' <summary>
    ''' Default download body; the setup test replaces it with the test exe's bytes.
    ''' </summary>
    Public Download As Byte() = Encoding.ASCII.GetBytes("update")
    ''' <summary>
    ''' When set, the download request is kept open with data trickling out until the listener
    ''' closes.
    ''' </summary>
    Public SlowDownload As Boolean
    Private ReadOnly listener As New HttpListener()

    ''' <summary>
    ''' Three notice blocks, each opened by the same marker comment, with hidden inputs whose order
    ''' differs between blocks (version and date swap). The second and third blocks carry the same
    ''' version but codes 0 and 2. The trailing empty element ends the text with a CRLF.
    ''' </summary>
    Public Shared ReadOnly Page As String = String.Join(vbCrLf, {"<html><body>",
        "<!--#message-->", "<input type=""hidden"" id=""version"" value=""Ver7.2.0"">", "<input type=""hidden"" id=""date"" value=""2026/12/01"">",
        "<input type=""hidden"" id=""code"" value=""1"">", "<input type=""hidden"" id=""title"" value=""重要な修正"">", "<input type=""hidden"" id=""url"" value="""">",
        "<!--#message-->", "<input type=""hidden"" id=""date"" value=""2026/10/01"">", "<input type=""hidden"" id=""version"" value=""Ver7.0.0"">",
        "<input type=""hidden"" id=""code"" value=""0"">", "<input type=""hidden"" id=""title"" value=""機能追加"">", "<input type=""hidden"" id=""url"" value="""">",
        "<!--#message-->", "<input type=""hidden"" id=""version"" value=""Ver7.0.0"">", "<input type=""hidden"" id=""date"" value=""2026/09/01"">",
        "<input type=""hidden"" id=""code"" value=""2"">", "<input type=""hidden"" id=""title"" value=""保守のお知らせ"">", "<input type=""hidden"" id=""url"" value="""">",
        "</body></html>", ""})
    ''' <summary>
    ''' Each entry begins with a "message" line followed by "key,value" lines; the two entries have
    ''' codes 5 and 2.
    ''' </summary>
    Public Shared ReadOnly Message As String = String.Join(vbCrLf, {"message", "date,2026/11/01", "code,5", "title,セミナー案内",
        "url,HTTP://127.0.0.1:18080/seminar.htm", "message", "date,2026/11/02", "code,2", "title,メンテナンス", "url,HTTP://127.0.0.1:18080/update.htm", ""})

    Public Sub New()
        listener.Prefixes.Add("http://127.0.0.1:18080/")
        ' Start happens in the constructor, so the port is already bound when a test's object
        ' initializer runs.
        listener.Start()
        ' A background thread does not keep the test process alive if the listener is never
        ' disposed.
        Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Serve()
        Dim sjis As Encoding = Encoding.GetEncoding("shift_jis")
        While listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ' GetContext blocks until a request arrives; after Close it throws, and returning
                ' ends the thread.
                ctx = listener.GetContext()
            Catch
                Return
            End Try
            Try
                Dim body As Byte()
                Select Case ctx.Request.Url.AbsolutePath
                    Case "/public/k19/version.txt" : body = Encoding.ASCII.GetBytes(Version & vbCrLf)
                    Case "/public/k19/rireki.htm" : body = sjis.GetBytes(Page)
                    Case "/public/notice/message.txt" : body = sjis.GetBytes(Message)
                    Case "/public/k19/SETUP.EXE"
                        body = Download
                        ' Announces 10,000,000 bytes and writes the small body every 200 ms while
                        ' listening, so the client never reaches the announced length.
                        If SlowDownload Then
                            ctx.Response.ContentLength64 = 10000000
                            While listener.IsListening
                                ctx.Response.OutputStream.Write(body, 0, body.Length)
                                Thread.Sleep(200)
                            End While
                        End If
                    Case Else : ctx.Response.StatusCode = 404 : body = {}
                End Select
                ' The length is set before writing, as HttpListener sends headers with the first
                ' write.
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
                ctx.Response.Close()
            Catch
            End Try
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing makes the blocked GetContext throw, so Serve returns and its thread ends.
        listener.Close()
    End Sub
End Class
