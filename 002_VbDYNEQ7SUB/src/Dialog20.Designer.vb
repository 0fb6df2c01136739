<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog20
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog20))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Pic_加速度時刻歴 = New System.Windows.Forms.PictureBox()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.Pic_加速度時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_0507 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txt_0506 = New System.Windows.Forms.TextBox()
        Me.Pic_出力フーリエスペクトル軸名称 = New System.Windows.Forms.PictureBox()
        Me.Pic_出力フーリエスペクトル = New System.Windows.Forms.PictureBox()
        Me.Pic_出力フーリエスペクトル軸値 = New System.Windows.Forms.PictureBox()
        Me.Print = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Btn_0601 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PrgBar_01 = New System.Windows.Forms.ProgressBar()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Pic_出力フーリエスペクトル軸名称, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力フーリエスペクトル, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力フーリエスペクトル軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(160, 24)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(678, 582)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 78
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Pic_加速度時刻歴)
        Me.TabPage1.Controls.Add(Me.lbl_title)
        Me.TabPage1.Controls.Add(Me.Pic_加速度時刻歴軸値)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(670, 550)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "加速度時刻歴"
        '
        'Pic_加速度時刻歴
        '
        Me.Pic_加速度時刻歴.BackColor = System.Drawing.Color.White
        Me.Pic_加速度時刻歴.Location = New System.Drawing.Point(70, 53)
        Me.Pic_加速度時刻歴.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_加速度時刻歴.Name = "Pic_加速度時刻歴"
        Me.Pic_加速度時刻歴.Size = New System.Drawing.Size(552, 192)
        Me.Pic_加速度時刻歴.TabIndex = 67
        Me.Pic_加速度時刻歴.TabStop = False
        '
        'lbl_title
        '
        Me.lbl_title.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_title.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_title.Location = New System.Drawing.Point(196, 28)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(288, 18)
        Me.lbl_title.TabIndex = 69
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic_加速度時刻歴軸値
        '
        Me.Pic_加速度時刻歴軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_加速度時刻歴軸値.Location = New System.Drawing.Point(14, 26)
        Me.Pic_加速度時刻歴軸値.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_加速度時刻歴軸値.Name = "Pic_加速度時刻歴軸値"
        Me.Pic_加速度時刻歴軸値.Size = New System.Drawing.Size(632, 263)
        Me.Pic_加速度時刻歴軸値.TabIndex = 68
        Me.Pic_加速度時刻歴軸値.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Pic_出力フーリエスペクトル軸名称)
        Me.TabPage2.Controls.Add(Me.Pic_出力フーリエスペクトル)
        Me.TabPage2.Controls.Add(Me.Pic_出力フーリエスペクトル軸値)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(670, 550)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "加速度フーリエスペクトル"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Txt_0507)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Txt_0506)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 456)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(384, 78)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "加速度フーリエスペクトル図の軸最大値"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(214, 15)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "加速度フーリエスペクトル（gal・sec）"
        '
        'Txt_0507
        '
        Me.Txt_0507.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0507.Location = New System.Drawing.Point(282, 42)
        Me.Txt_0507.Name = "Txt_0507"
        Me.Txt_0507.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0507.TabIndex = 11
        Me.Txt_0507.Text = "10"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 48)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 15)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "振動数（Hz）"
        '
        'Txt_0506
        '
        Me.Txt_0506.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0506.Location = New System.Drawing.Point(282, 18)
        Me.Txt_0506.Name = "Txt_0506"
        Me.Txt_0506.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0506.TabIndex = 10
        Me.Txt_0506.Text = "1000"
        '
        'Pic_出力フーリエスペクトル軸名称
        '
        Me.Pic_出力フーリエスペクトル軸名称.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_出力フーリエスペクトル軸名称.Image = CType(resources.GetObject("Pic_出力フーリエスペクトル軸名称.Image"), System.Drawing.Image)
        Me.Pic_出力フーリエスペクトル軸名称.Location = New System.Drawing.Point(24, 144)
        Me.Pic_出力フーリエスペクトル軸名称.Name = "Pic_出力フーリエスペクトル軸名称"
        Me.Pic_出力フーリエスペクトル軸名称.Size = New System.Drawing.Size(16, 196)
        Me.Pic_出力フーリエスペクトル軸名称.TabIndex = 23
        Me.Pic_出力フーリエスペクトル軸名称.TabStop = False
        '
        'Pic_出力フーリエスペクトル
        '
        Me.Pic_出力フーリエスペクトル.BackColor = System.Drawing.Color.White
        Me.Pic_出力フーリエスペクトル.Location = New System.Drawing.Point(78, 30)
        Me.Pic_出力フーリエスペクトル.Name = "Pic_出力フーリエスペクトル"
        Me.Pic_出力フーリエスペクトル.Size = New System.Drawing.Size(380, 378)
        Me.Pic_出力フーリエスペクトル.TabIndex = 21
        Me.Pic_出力フーリエスペクトル.TabStop = False
        '
        'Pic_出力フーリエスペクトル軸値
        '
        Me.Pic_出力フーリエスペクトル軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_出力フーリエスペクトル軸値.Location = New System.Drawing.Point(18, 18)
        Me.Pic_出力フーリエスペクトル軸値.Name = "Pic_出力フーリエスペクトル軸値"
        Me.Pic_出力フーリエスペクトル軸値.Size = New System.Drawing.Size(460, 426)
        Me.Pic_出力フーリエスペクトル軸値.TabIndex = 22
        Me.Pic_出力フーリエスペクトル軸値.TabStop = False
        '
        'Print
        '
        Me.Print.Image = CType(resources.GetObject("Print.Image"), System.Drawing.Image)
        Me.Print.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Print.Location = New System.Drawing.Point(708, 552)
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(78, 42)
        Me.Print.TabIndex = 85
        Me.Print.Text = "印刷"
        Me.Print.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Print.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(798, 552)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 42)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "閉じる"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(708, 114)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 30)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "名前を付けて保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Btn_0601
        '
        Me.Btn_0601.Location = New System.Drawing.Point(708, 78)
        Me.Btn_0601.Name = "Btn_0601"
        Me.Btn_0601.Size = New System.Drawing.Size(162, 30)
        Me.Btn_0601.TabIndex = 1
        Me.Btn_0601.Text = "加速度フーリエスペクトル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Btn_0601.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(708, 42)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(162, 30)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "波形読込"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PrgBar_01
        '
        Me.PrgBar_01.Location = New System.Drawing.Point(708, 114)
        Me.PrgBar_01.Name = "PrgBar_01"
        Me.PrgBar_01.Size = New System.Drawing.Size(162, 30)
        Me.PrgBar_01.Step = 1
        Me.PrgBar_01.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PrgBar_01.TabIndex = 88
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.FileName = "OpenFileDialog1"
        '
        'Dialog20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 616)
        Me.Controls.Add(Me.Print)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Btn_0601)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.PrgBar_01)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog20"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "加速度フーリエスペクトルの計算"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Pic_出力フーリエスペクトル軸名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力フーリエスペクトル, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力フーリエスペクトル軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Pic_加速度時刻歴 As PictureBox
    Friend WithEvents lbl_title As Label
    Friend WithEvents Pic_加速度時刻歴軸値 As PictureBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Print As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Btn_0601 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents PrgBar_01 As ProgressBar
    Friend WithEvents Pic_出力フーリエスペクトル軸名称 As PictureBox
    Friend WithEvents Pic_出力フーリエスペクトル As PictureBox
    Friend WithEvents Pic_出力フーリエスペクトル軸値 As PictureBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Txt_0507 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Txt_0506 As TextBox
    Friend WithEvents OpenFileDialog3 As OpenFileDialog
End Class
