<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog16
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog16))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Btn_0601 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Pic_加速度時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_加速度時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Gpb_0403 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txt_0402 = New System.Windows.Forms.TextBox()
        Me.Lbl_0400 = New System.Windows.Forms.Label()
        Me.Txt_0401 = New System.Windows.Forms.TextBox()
        Me.Pic_入力応答スペクトル軸名称 = New System.Windows.Forms.PictureBox()
        Me.Pic_入力応答スペクトル = New System.Windows.Forms.PictureBox()
        Me.Pic_入力応答スペクトル軸値 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_0403 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.PrgBar_01 = New System.Windows.Forms.ProgressBar()
        Me.Print = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Gpb_0403.SuspendLayout()
        CType(Me.Pic_入力応答スペクトル軸名称, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_入力応答スペクトル, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_入力応答スペクトル軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(708, 150)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 30)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "名前を付けて保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Btn_0601
        '
        Me.Btn_0601.Location = New System.Drawing.Point(708, 114)
        Me.Btn_0601.Name = "Btn_0601"
        Me.Btn_0601.Size = New System.Drawing.Size(162, 30)
        Me.Btn_0601.TabIndex = 2
        Me.Btn_0601.Text = "加速度応答スペクトル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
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
        Me.TabControl1.TabIndex = 77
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
        Me.TabPage2.Controls.Add(Me.Gpb_0403)
        Me.TabPage2.Controls.Add(Me.Pic_入力応答スペクトル軸名称)
        Me.TabPage2.Controls.Add(Me.Pic_入力応答スペクトル)
        Me.TabPage2.Controls.Add(Me.Pic_入力応答スペクトル軸値)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(670, 550)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "加速度応答スペクトル"
        '
        'Gpb_0403
        '
        Me.Gpb_0403.Controls.Add(Me.Label15)
        Me.Gpb_0403.Controls.Add(Me.Txt_0402)
        Me.Gpb_0403.Controls.Add(Me.Lbl_0400)
        Me.Gpb_0403.Controls.Add(Me.Txt_0401)
        Me.Gpb_0403.Location = New System.Drawing.Point(78, 456)
        Me.Gpb_0403.Name = "Gpb_0403"
        Me.Gpb_0403.Size = New System.Drawing.Size(380, 78)
        Me.Gpb_0403.TabIndex = 13
        Me.Gpb_0403.TabStop = False
        Me.Gpb_0403.Text = "加速度応答スペクトル図の軸最大値"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(171, 15)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "加速度応答スペクトル（gal）"
        '
        'Txt_0402
        '
        Me.Txt_0402.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0402.Location = New System.Drawing.Point(282, 42)
        Me.Txt_0402.Name = "Txt_0402"
        Me.Txt_0402.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0402.TabIndex = 11
        Me.Txt_0402.Text = "10"
        '
        'Lbl_0400
        '
        Me.Lbl_0400.AutoSize = True
        Me.Lbl_0400.Location = New System.Drawing.Point(12, 48)
        Me.Lbl_0400.Name = "Lbl_0400"
        Me.Lbl_0400.Size = New System.Drawing.Size(68, 15)
        Me.Lbl_0400.TabIndex = 5
        Me.Lbl_0400.Text = "周期（秒）"
        '
        'Txt_0401
        '
        Me.Txt_0401.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0401.Location = New System.Drawing.Point(282, 18)
        Me.Txt_0401.Name = "Txt_0401"
        Me.Txt_0401.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0401.TabIndex = 10
        Me.Txt_0401.Text = "1000"
        '
        'Pic_入力応答スペクトル軸名称
        '
        Me.Pic_入力応答スペクトル軸名称.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_入力応答スペクトル軸名称.Image = CType(resources.GetObject("Pic_入力応答スペクトル軸名称.Image"), System.Drawing.Image)
        Me.Pic_入力応答スペクトル軸名称.Location = New System.Drawing.Point(24, 144)
        Me.Pic_入力応答スペクトル軸名称.Name = "Pic_入力応答スペクトル軸名称"
        Me.Pic_入力応答スペクトル軸名称.Size = New System.Drawing.Size(24, 168)
        Me.Pic_入力応答スペクトル軸名称.TabIndex = 7
        Me.Pic_入力応答スペクトル軸名称.TabStop = False
        '
        'Pic_入力応答スペクトル
        '
        Me.Pic_入力応答スペクトル.BackColor = System.Drawing.Color.White
        Me.Pic_入力応答スペクトル.Location = New System.Drawing.Point(78, 30)
        Me.Pic_入力応答スペクトル.Name = "Pic_入力応答スペクトル"
        Me.Pic_入力応答スペクトル.Size = New System.Drawing.Size(380, 378)
        Me.Pic_入力応答スペクトル.TabIndex = 5
        Me.Pic_入力応答スペクトル.TabStop = False
        '
        'Pic_入力応答スペクトル軸値
        '
        Me.Pic_入力応答スペクトル軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_入力応答スペクトル軸値.Location = New System.Drawing.Point(18, 18)
        Me.Pic_入力応答スペクトル軸値.Name = "Pic_入力応答スペクトル軸値"
        Me.Pic_入力応答スペクトル軸値.Size = New System.Drawing.Size(460, 426)
        Me.Pic_入力応答スペクトル軸値.TabIndex = 6
        Me.Pic_入力応答スペクトル軸値.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(708, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "減衰定数"
        '
        'Txt_0403
        '
        Me.Txt_0403.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0403.Location = New System.Drawing.Point(780, 84)
        Me.Txt_0403.Name = "Txt_0403"
        Me.Txt_0403.Size = New System.Drawing.Size(90, 22)
        Me.Txt_0403.TabIndex = 1
        Me.Txt_0403.Text = "0.05"
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.FileName = "OpenFileDialog1"
        '
        'PrgBar_01
        '
        Me.PrgBar_01.Location = New System.Drawing.Point(708, 114)
        Me.PrgBar_01.Name = "PrgBar_01"
        Me.PrgBar_01.Size = New System.Drawing.Size(162, 30)
        Me.PrgBar_01.Step = 1
        Me.PrgBar_01.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PrgBar_01.TabIndex = 80
        '
        'Print
        '
        Me.Print.Image = CType(resources.GetObject("Print.Image"), System.Drawing.Image)
        Me.Print.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Print.Location = New System.Drawing.Point(708, 552)
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(78, 42)
        Me.Print.TabIndex = 76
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
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "閉じる"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Dialog16
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 616)
        Me.Controls.Add(Me.Txt_0403)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Print)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Btn_0601)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.PrgBar_01)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog16"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "加速度応答スペクトルの計算"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Gpb_0403.ResumeLayout(False)
        Me.Gpb_0403.PerformLayout()
        CType(Me.Pic_入力応答スペクトル軸名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_入力応答スペクトル, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_入力応答スペクトル軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Print As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Btn_0601 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents Pic_加速度時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_加速度時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Pic_入力応答スペクトル軸名称 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_入力応答スペクトル As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_入力応答スペクトル軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Gpb_0403 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Txt_0402 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_0400 As System.Windows.Forms.Label
    Friend WithEvents Txt_0401 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_0403 As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrgBar_01 As System.Windows.Forms.ProgressBar
End Class
