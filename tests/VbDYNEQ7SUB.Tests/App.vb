' Test helper for 002: starts the program as its application framework does
' (My Project/ApplicationEvents.vb), on the test thread, without the splash screen.
'   Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
' runs the start (DYN_PATH = the test's bin folder, also made current; SystemVer; the version
' check) and shows Form1's default instance, the one sppckmnu.vb and the dialogs reach as Form1.
' The steps answer the windows that Form1_Load opens (the evaluation-mode message), as in Ui.Run;
' Ui.Messages holds their texts. A Form1 left open by an earlier test on this thread is disposed
' first. Modal windows of later calls: Ui.Run(Sub() ..., Ui.Answer(...)) (../Shared/Ui.vb).
' The program keeps its state in shared modules and windows, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module App
    Public ReadOnly Stubs As String = StubsDir()

    Private Function StubsDir(<System.Runtime.CompilerServices.CallerFilePath> Optional ByVal src As String = "") As String
        Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(src), "..", "..", "stubs"))
    End Function

    Public Function Start(ByVal ParamArray steps() As Func(Of Boolean)) As Form1
        Vb_DYNEQ7_SUB.My.MyProject.Forms.Form1 = Nothing
        Vb_DYNEQ7_SUB.My.MyApplication.Set_SysPath()
        Assert.True(Vb_DYNEQ7_SUB.My.MyApplication.VerCheck(), "the version check ended the program")
        Dim f As Form1 = Vb_DYNEQ7_SUB.My.MyProject.Forms.Form1
        Ui.Run(Sub()
                   f.Show()
                   Application.DoEvents()
               End Sub, steps)
        Return f
    End Function

    ''' Form1 の Private ハンドラを呼ぶ（評価版では無効なメニュー・非表示ボタン）
    Public Sub Handler(ByVal f As Form1, ByVal name As String, Optional ByVal sender As Object = Nothing)
        GetType(Form1).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {sender, EventArgs.Empty})
    End Sub

    ''' 開いているファイル選択画面（まだなら Nothing）。Mono の画面は画像の縮小版を別スレッドで作り、ロックを持ったまま画面へ Invoke するので、フォルダを替える・閉じる時にそのロックを待つと止まる。
    ''' そこで中身が来て（thumbCreator がある）そのスレッドが Invoke の外にいる時まで待ち、止めて描き直し先を画面から外してから返す
    Public Function FileDialogForm() As Form
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim d As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(w) w.GetType().Name = "DialogForm" AndAlso w.Visible)
        If d Is Nothing Then Return Nothing
        Dim view As Control = Ui.AllControls(d).First(Function(c) c.GetType().Name = "MWFFileView")
        Dim creator As Object = view.GetType().GetField("thumbCreator", flags).GetValue(view)
        If creator Is Nothing Then Return Nothing
        Dim field = Function(name As String) creator.GetType().GetField(name, flags)
        Dim lock As Object = field("lockobject").GetValue(creator)
        If Not Threading.Monitor.TryEnter(lock) Then Return Nothing
        Try
            field("stopped").SetValue(creator, True)
            field("control").SetValue(creator, New ListView())
            field("thumbnailDelegate").SetValue(creator, [Delegate].CreateDelegate(field("thumbnailDelegate").FieldType, GetType(GC).GetMethod("KeepAlive")))
        Finally
            Threading.Monitor.Exit(lock)
        End Try
        Return d
    End Function

    ''' ファイル選択画面で先にそのフォルダへ移り（画面の今のフォルダが無いと Mono の画面はメッセージを出して止まる）、
    ''' その中身が来てから、パスを入れて 開く／保存 を押す
    Public Function FileStep(ByVal p As String) As Func(Of Boolean)
        Dim moved As Boolean = False
        Return Function()
                   Dim d As Form = FileDialogForm()
                   If d Is Nothing Then Return False
                   If Not moved Then
                       Dim view As Control = Ui.AllControls(d).First(Function(c) c.GetType().Name = "MWFFileView")
                       view.GetType().GetMethod("ChangeDirectory", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance, Nothing,
                                                {GetType(Object), GetType(String), GetType(String)}, Nothing).Invoke(view, {Nothing, Path.GetDirectoryName(p), Nothing})
                       moved = True
                       Return False
                   End If
                   Ui.AllControls(d).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = p
                   Ui.AllControls(d).OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                   Return True
               End Function
    End Function

    ''' 開いた画面 T を調べて（check）、ボタン button で閉じる
    Public Function Close(Of T As Form)(Optional ByVal check As Action(Of T) = Nothing, Optional ByVal button As String = "OK_Button") As Func(Of Boolean)
        Return Function()
                   Dim d As T = Ui.Find(Of T)()
                   If d Is Nothing OrElse Not d.Visible Then Return False
                   If check IsNot Nothing Then check(d)
                   Ui.AllControls(d).OfType(Of Button)().First(Function(b) b.Name = button).PerformClick()
                   Return True
               End Function
    End Function

    ''' ボタンのあるタブページを表示する
    Public Sub ShowPage(ByVal c As Control)
        Dim p As Control = c.Parent
        While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
    End Sub

    Public Function InDyn(ByVal name As String) As String
        Return Path.Combine(DYN_PATH, name)
    End Function

    ''' コントロールを描いた絵の、範囲 r の中の文字の点（暗い点）の数
    Public Function Ink(ByVal c As Control, ByVal r As Rectangle) As Integer
        Using b As New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(b, New Rectangle(0, 0, c.Width, c.Height))
            Return Enumerable.Range(r.Left, r.Width).Sum(Function(x) Enumerable.Range(r.Top, r.Height).Count(Function(y) b.GetPixel(x, y).GetBrightness() < 0.3))
        End Using
    End Function
End Module
