' Test helper shared by the test projects: drives the program's own modal loops (ShowDialog,
' MessageBox) from a WinForms timer, as a user at the screen would.
'   Ui.Run(AddressOf SomethingThatShowsAWindow, step1, step2, ...)
' Each step is tried on every tick until it returns True; a step made by Act returns True at once
' (its action may open a nested modal window, whose later steps then run inside it). A step that
' opens a modal window itself hangs: Mono's timer does not tick again inside its own handler.
' Ui.Answer(result) clicks the MessageBox button with that DialogResult and records its text in
' Ui.Messages (and prints it, for a process that ends before it can report). After the timeout every open window is closed and the test fails.
Public Module Ui
    Public ReadOnly Messages As New List(Of String)

    Public Sub Run(ByVal body As Action, ByVal ParamArray steps() As Func(Of Boolean))
        Dim pos As Integer = 0
        Dim started As DateTime = DateTime.Now
        Dim timedOut As Boolean = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                If (DateTime.Now - started).TotalSeconds > 60 Then
                    timedOut = True
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        f.Close()
                    Next
                    Return
                End If
                If pos >= steps.Length Then Return
                Dim i As Integer = pos
                pos = i + 1
                If Not steps(i)() Then pos = i
            End Sub
        timer.Start()
        Try
            body()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Assert.False(timedOut, "timed out at step " & pos)
        Assert.Equal(steps.Length, pos)
    End Sub

    ''' A step that does something and is done.
    ''' The action runs from a timer of its own, so that a modal window it opens leaves the steps'
    ''' timer free to go on (Mono's timer does not tick again inside its own handler).
    Public Function Act(ByVal action As Action) As Func(Of Boolean)
        Return Function()
                   Dim once As New Timer With {.Interval = 1}
                   AddHandler once.Tick, Sub()
                                             once.Stop()
                                             action()
                                         End Sub
                   once.Start()
                   Return True
               End Function
    End Function

    ''' The open window of type T, or Nothing.
    Public Function Find(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' The open MessageBox window, or Nothing.
    Public Function MessageBoxForm() As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
    End Function

    ''' A step: when a MessageBox is up, records "caption|text" and clicks the button for result.
    Public Function Answer(ByVal result As DialogResult) As Func(Of Boolean)
        Return Function()
                   Dim box As Form = MessageBoxForm()
                   If box Is Nothing Then Return False
                   Messages.Add(box.Text & "|" & MessageText(box))
                   Console.WriteLine("message " & Messages.Last())
                   For Each b As Button In AllControls(box).OfType(Of Button)()
                       If b.DialogResult = result Then b.PerformClick() : Return True
                   Next
                   box.DialogResult = result
                   Return True
               End Function
    End Function

    Private Function MessageText(ByVal box As Form) As String
        Dim field = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(box)))
    End Function

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' Raises a control's protected On<Event> method, as the user's action would.
    Public Sub Raise(ByVal target As Control, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub
End Module
