<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PrgBar_04 = New System.Windows.Forms.ProgressBar()
        Me.Lbl_0701 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'PrgBar_04
        '
        Me.PrgBar_04.Location = New System.Drawing.Point(78, 78)
        Me.PrgBar_04.Margin = New System.Windows.Forms.Padding(4)
        Me.PrgBar_04.Name = "PrgBar_04"
        Me.PrgBar_04.Size = New System.Drawing.Size(312, 36)
        Me.PrgBar_04.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PrgBar_04.TabIndex = 0
        '
        'Lbl_0701
        '
        Me.Lbl_0701.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0701.Location = New System.Drawing.Point(54, 30)
        Me.Lbl_0701.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_0701.Name = "Lbl_0701"
        Me.Lbl_0701.Size = New System.Drawing.Size(366, 38)
        Me.Lbl_0701.TabIndex = 1
        Me.Lbl_0701.Text = "Label1"
        Me.Lbl_0701.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 154)
        Me.ControlBox = False
        Me.Controls.Add(Me.Lbl_0701)
        Me.Controls.Add(Me.PrgBar_04)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "処理状況"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrgBar_04 As System.Windows.Forms.ProgressBar
    Friend WithEvents Lbl_0701 As System.Windows.Forms.Label
End Class
