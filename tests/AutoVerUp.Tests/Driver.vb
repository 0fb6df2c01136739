' Runs one scenario of the updater in a process of its own, from Module1.Main as the program starts
' it (this exe lies beside AutoVerUp.exe, so Main finds SYSVER.DAT and AutoVerUp.inf there, and the
' "false" argument reaches Main as the program's own). What the user saw is printed line by line.
Public Module Driver
    Public Function Main(ByVal args() As String) As Integer
        Dim steps As New List(Of Func(Of Boolean)) From {AddressOf Shown}
        Select Case args(0)
            Case "/SILENT" ' served as the setup program UPDATE.exe: records that it was started
                File.WriteAllText("setup.log", "UPDATE.exe " & args(0))
                Return 0
            Case "check" ' only the "false" check: nothing is clicked
                steps.Clear()
                steps.Add(Ui.Answer(DialogResult.OK))
            Case "lists"
                steps.Add(Ui.Act(AddressOf PrintLists))
                steps.Add(Click(Function(f) f.DataGridView1, 2, Function(g) 0))
                steps.Add(AddressOf CloseDialog)
                steps.Add(Click(Function(f) f.DataGridView2, 2, RowOf("2")))
                steps.Add(AddressOf CloseDialog)
                steps.Add(Click(Function(f) f.DataGridView2, 2, RowOf("5")))
                steps.Add(Ui.Act(Sub() Ui.Raise(Form.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Form.LinkLabel1.Links(0)))))
                steps.Add(Ui.Act(Sub() Form.Close()))
            Case "refresh" ' the lists loaded once more with the refresh button
                steps.Add(Ui.Act(Sub() Form.Button1.PerformClick()))
                steps.Add(Ui.Act(AddressOf PrintLists))
                steps.Add(Ui.Act(Sub() Form.Close()))
            Case "manual"
                steps.Add(Ui.Act(Sub() Form.Button3.PerformClick()))
                steps.Add(Ui.Answer(DialogResult.Yes))
            Case "auto"
                steps.Add(Ui.Act(Sub() Form.Button4.PerformClick()))
                steps.Add(Ui.Answer(DialogResult.OK))
            Case "cancel"
                steps.Add(Ui.Act(Sub() Form.Button4.PerformClick()))
                steps.Add(Function() Form.Button5.Visible)
                steps.Add(Ui.Act(Sub() Form.Button5.PerformClick()))
                steps.Add(Function() Form.Button4.Visible)
                steps.Add(Ui.Act(Sub() Console.WriteLine("cancelled " & File.Exists("UPDATE.exe"))))
                steps.Add(Ui.Act(Sub() Form.Close()))
            Case "close"
                steps.Add(Ui.Act(Sub() Console.WriteLine("window " & Form.Text)))
                steps.Add(Ui.Act(Sub() Form.Button2.PerformClick()))
        End Select
        Ui.Run(AddressOf Module1.Main, steps.ToArray())
        Return Environment.ExitCode
    End Function

    Private ReadOnly Property Form As Form1
        Get
            Return Ui.Find(Of Form1)()
        End Get
    End Property

    Private Function Shown() As Boolean
        Return Form IsNot Nothing AndAlso Form.DataGridView2.Visible
    End Function

    Private Sub PrintLists()
        For Each g As DataGridView In {Form.DataGridView1, Form.DataGridView2}
            For r As Integer = 0 To g.RowCount - 1
                Console.WriteLine(g.Name & " " & String.Join("|", Enumerable.Range(0, 7).Select(Function(c) CStr(g(c, r).Value))).Replace("?key=", "#"))
            Next
        Next
    End Sub

    Private Function RowOf(ByVal code As String) As Func(Of DataGridView, Integer)
        Return Function(g) Enumerable.Range(0, g.RowCount).First(Function(r) CStr(g(6, r).Value) = code)
    End Function

    ' the user's click on a cell of a grid
    Private Function Click(ByVal grid As Func(Of Form1, DataGridView), ByVal col As Integer, ByVal row As Func(Of DataGridView, Integer)) As Func(Of Boolean)
        Return Ui.Act(Sub()
                          Dim g As DataGridView = grid(Form)
                          Ui.Raise(g, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(col, row(g), 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                      End Sub)
    End Function

    Private Function CloseDialog() As Boolean
        Dim d As Dialog1 = Ui.Find(Of Dialog1)()
        If d Is Nothing Then Return False
        Console.WriteLine("dialog " & d.Text)
        d.Close()
        Return True
    End Function
End Module
