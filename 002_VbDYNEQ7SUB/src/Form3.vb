' Centers the form over its owner window when it loads, after the designer builds its controls.
Partial Class Form3

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Owner must be set; owner width 800 and form width 400 put the left edge 200 pixels in.
        Me.Location = New System.Drawing.Point(Me.Owner.Location.X + (Me.Owner.Width - Me.Width) \ 2, Me.Owner.Location.Y + (Me.Owner.Height - Me.Height) \ 2)

    End Sub
End Class
