<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog7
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog7))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.Pic_加速度時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_加速度時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.Lbl_title2 = New System.Windows.Forms.Label()
        Me.Pic_補正後時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_補正後時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btn_0601 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.Print = New System.Windows.Forms.Button()
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_補正後時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_補正後時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Image = CType(resources.GetObject("OK_Button.Image"), System.Drawing.Image)
        Me.OK_Button.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.OK_Button.Location = New System.Drawing.Point(762, 528)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(78, 42)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "閉じる"
        Me.OK_Button.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lbl_title
        '
        Me.lbl_title.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_title.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_title.Location = New System.Drawing.Point(198, 18)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(288, 18)
        Me.lbl_title.TabIndex = 47
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic_加速度時刻歴
        '
        Me.Pic_加速度時刻歴.BackColor = System.Drawing.Color.White
        Me.Pic_加速度時刻歴.Location = New System.Drawing.Point(72, 42)
        Me.Pic_加速度時刻歴.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_加速度時刻歴.Name = "Pic_加速度時刻歴"
        Me.Pic_加速度時刻歴.Size = New System.Drawing.Size(552, 192)
        Me.Pic_加速度時刻歴.TabIndex = 45
        Me.Pic_加速度時刻歴.TabStop = False
        '
        'Pic_加速度時刻歴軸値
        '
        Me.Pic_加速度時刻歴軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_加速度時刻歴軸値.Location = New System.Drawing.Point(16, 15)
        Me.Pic_加速度時刻歴軸値.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_加速度時刻歴軸値.Name = "Pic_加速度時刻歴軸値"
        Me.Pic_加速度時刻歴軸値.Size = New System.Drawing.Size(632, 263)
        Me.Pic_加速度時刻歴軸値.TabIndex = 46
        Me.Pic_加速度時刻歴軸値.TabStop = False
        '
        'Lbl_title2
        '
        Me.Lbl_title2.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_title2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_title2.Location = New System.Drawing.Point(198, 306)
        Me.Lbl_title2.Name = "Lbl_title2"
        Me.Lbl_title2.Size = New System.Drawing.Size(288, 18)
        Me.Lbl_title2.TabIndex = 50
        Me.Lbl_title2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic_補正後時刻歴
        '
        Me.Pic_補正後時刻歴.BackColor = System.Drawing.Color.White
        Me.Pic_補正後時刻歴.Location = New System.Drawing.Point(72, 330)
        Me.Pic_補正後時刻歴.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_補正後時刻歴.Name = "Pic_補正後時刻歴"
        Me.Pic_補正後時刻歴.Size = New System.Drawing.Size(552, 192)
        Me.Pic_補正後時刻歴.TabIndex = 48
        Me.Pic_補正後時刻歴.TabStop = False
        '
        'Pic_補正後時刻歴軸値
        '
        Me.Pic_補正後時刻歴軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_補正後時刻歴軸値.Location = New System.Drawing.Point(16, 303)
        Me.Pic_補正後時刻歴軸値.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_補正後時刻歴軸値.Name = "Pic_補正後時刻歴軸値"
        Me.Pic_補正後時刻歴軸値.Size = New System.Drawing.Size(632, 263)
        Me.Pic_補正後時刻歴軸値.TabIndex = 49
        Me.Pic_補正後時刻歴軸値.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(672, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(162, 30)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "波形読込"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Btn_0601
        '
        Me.Btn_0601.Location = New System.Drawing.Point(672, 54)
        Me.Btn_0601.Name = "Btn_0601"
        Me.Btn_0601.Size = New System.Drawing.Size(162, 30)
        Me.Btn_0601.TabIndex = 52
        Me.Btn_0601.Text = "SMAC-B2相当波補正"
        Me.Btn_0601.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(672, 90)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 30)
        Me.Button2.TabIndex = 53
        Me.Button2.Text = "名前を付けて保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.FileName = "OpenFileDialog1"
        '
        'Print
        '
        Me.Print.Image = CType(resources.GetObject("Print.Image"), System.Drawing.Image)
        Me.Print.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Print.Location = New System.Drawing.Point(672, 528)
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(78, 42)
        Me.Print.TabIndex = 54
        Me.Print.Text = "印刷"
        Me.Print.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Print.UseVisualStyleBackColor = True
        '
        'Dialog7
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 583)
        Me.Controls.Add(Me.Print)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Btn_0601)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Lbl_title2)
        Me.Controls.Add(Me.Pic_補正後時刻歴)
        Me.Controls.Add(Me.Pic_補正後時刻歴軸値)
        Me.Controls.Add(Me.lbl_title)
        Me.Controls.Add(Me.Pic_加速度時刻歴)
        Me.Controls.Add(Me.Pic_加速度時刻歴軸値)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog7"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SMAC-B2フィルタ"
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_補正後時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_補正後時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents Pic_加速度時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_加速度時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_title2 As System.Windows.Forms.Label
    Friend WithEvents Pic_補正後時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_補正後時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Btn_0601 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Print As System.Windows.Forms.Button

End Class
