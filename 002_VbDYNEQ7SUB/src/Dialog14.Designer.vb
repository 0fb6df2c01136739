<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog14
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog14))
        Me.Btn_002 = New System.Windows.Forms.Button()
        Me.Btn_007 = New System.Windows.Forms.Button()
        Me.Lbl_title2 = New System.Windows.Forms.Label()
        Me.lbl_title_ns = New System.Windows.Forms.Label()
        Me.Print = New System.Windows.Forms.Button()
        Me.Btn_001 = New System.Windows.Forms.Button()
        Me.Pic_補正後時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_補正後時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.Pic_加速度時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_加速度時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.Btn_006 = New System.Windows.Forms.Button()
        Me.Btn_005 = New System.Windows.Forms.Button()
        Me.Btn_004 = New System.Windows.Forms.Button()
        Me.Btn_003 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_rad = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.Lbl_title_ew = New System.Windows.Forms.Label()
        Me.Pic_EW = New System.Windows.Forms.PictureBox()
        Me.Pic_NS = New System.Windows.Forms.PictureBox()
        Me.wave1 = New System.Windows.Forms.Label()
        Me.wave2 = New System.Windows.Forms.Label()
        Me.Tab_wave = New System.Windows.Forms.TabControl()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Lbl_wave = New System.Windows.Forms.Label()
        Me.PrgBar_04 = New System.Windows.Forms.ProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.Pic_補正後時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_補正後時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_EW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_NS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_wave.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_002
        '
        Me.Btn_002.Location = New System.Drawing.Point(672, 236)
        Me.Btn_002.Name = "Btn_002"
        Me.Btn_002.Size = New System.Drawing.Size(162, 30)
        Me.Btn_002.TabIndex = 6
        Me.Btn_002.Text = "名前を付けて保存"
        Me.Btn_002.UseVisualStyleBackColor = True
        '
        'Btn_007
        '
        Me.Btn_007.Location = New System.Drawing.Point(672, 18)
        Me.Btn_007.Name = "Btn_007"
        Me.Btn_007.Size = New System.Drawing.Size(162, 30)
        Me.Btn_007.TabIndex = 0
        Me.Btn_007.Text = "NS成分波の読込"
        Me.Btn_007.UseVisualStyleBackColor = True
        '
        'Lbl_title2
        '
        Me.Lbl_title2.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_title2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_title2.Location = New System.Drawing.Point(198, 305)
        Me.Lbl_title2.Name = "Lbl_title2"
        Me.Lbl_title2.Size = New System.Drawing.Size(288, 18)
        Me.Lbl_title2.TabIndex = 72
        Me.Lbl_title2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_title_ns
        '
        Me.lbl_title_ns.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_title_ns.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_title_ns.Location = New System.Drawing.Point(72, 18)
        Me.lbl_title_ns.Name = "lbl_title_ns"
        Me.lbl_title_ns.Size = New System.Drawing.Size(276, 18)
        Me.lbl_title_ns.TabIndex = 69
        Me.lbl_title_ns.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Print
        '
        Me.Print.Image = CType(resources.GetObject("Print.Image"), System.Drawing.Image)
        Me.Print.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Print.Location = New System.Drawing.Point(672, 528)
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(78, 42)
        Me.Print.TabIndex = 76
        Me.Print.Text = "印刷"
        Me.Print.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Print.UseVisualStyleBackColor = True
        '
        'Btn_001
        '
        Me.Btn_001.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_001.Image = CType(resources.GetObject("Btn_001.Image"), System.Drawing.Image)
        Me.Btn_001.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btn_001.Location = New System.Drawing.Point(762, 528)
        Me.Btn_001.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_001.Name = "Btn_001"
        Me.Btn_001.Size = New System.Drawing.Size(78, 42)
        Me.Btn_001.TabIndex = 7
        Me.Btn_001.Text = "閉じる"
        Me.Btn_001.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Pic_補正後時刻歴
        '
        Me.Pic_補正後時刻歴.BackColor = System.Drawing.Color.White
        Me.Pic_補正後時刻歴.Location = New System.Drawing.Point(72, 330)
        Me.Pic_補正後時刻歴.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_補正後時刻歴.Name = "Pic_補正後時刻歴"
        Me.Pic_補正後時刻歴.Size = New System.Drawing.Size(552, 192)
        Me.Pic_補正後時刻歴.TabIndex = 70
        Me.Pic_補正後時刻歴.TabStop = False
        '
        'Pic_補正後時刻歴軸値
        '
        Me.Pic_補正後時刻歴軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_補正後時刻歴軸値.Location = New System.Drawing.Point(16, 303)
        Me.Pic_補正後時刻歴軸値.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_補正後時刻歴軸値.Name = "Pic_補正後時刻歴軸値"
        Me.Pic_補正後時刻歴軸値.Size = New System.Drawing.Size(632, 263)
        Me.Pic_補正後時刻歴軸値.TabIndex = 71
        Me.Pic_補正後時刻歴軸値.TabStop = False
        '
        'Pic_加速度時刻歴
        '
        Me.Pic_加速度時刻歴.BackColor = System.Drawing.Color.White
        Me.Pic_加速度時刻歴.Location = New System.Drawing.Point(72, 42)
        Me.Pic_加速度時刻歴.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_加速度時刻歴.Name = "Pic_加速度時刻歴"
        Me.Pic_加速度時刻歴.Size = New System.Drawing.Size(552, 192)
        Me.Pic_加速度時刻歴.TabIndex = 67
        Me.Pic_加速度時刻歴.TabStop = False
        '
        'Pic_加速度時刻歴軸値
        '
        Me.Pic_加速度時刻歴軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_加速度時刻歴軸値.Location = New System.Drawing.Point(16, 15)
        Me.Pic_加速度時刻歴軸値.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_加速度時刻歴軸値.Name = "Pic_加速度時刻歴軸値"
        Me.Pic_加速度時刻歴軸値.Size = New System.Drawing.Size(632, 263)
        Me.Pic_加速度時刻歴軸値.TabIndex = 68
        Me.Pic_加速度時刻歴軸値.TabStop = False
        '
        'Btn_006
        '
        Me.Btn_006.Location = New System.Drawing.Point(672, 54)
        Me.Btn_006.Name = "Btn_006"
        Me.Btn_006.Size = New System.Drawing.Size(162, 30)
        Me.Btn_006.TabIndex = 1
        Me.Btn_006.Text = "EW成分波の読込"
        Me.Btn_006.UseVisualStyleBackColor = True
        '
        'Btn_005
        '
        Me.Btn_005.Location = New System.Drawing.Point(672, 92)
        Me.Btn_005.Name = "Btn_005"
        Me.Btn_005.Size = New System.Drawing.Size(162, 30)
        Me.Btn_005.TabIndex = 2
        Me.Btn_005.Text = "加速度最大値補正"
        Me.Btn_005.UseVisualStyleBackColor = True
        '
        'Btn_004
        '
        Me.Btn_004.Location = New System.Drawing.Point(750, 164)
        Me.Btn_004.Name = "Btn_004"
        Me.Btn_004.Size = New System.Drawing.Size(84, 30)
        Me.Btn_004.TabIndex = 4
        Me.Btn_004.Text = "角度補正"
        Me.Btn_004.UseVisualStyleBackColor = True
        '
        'Btn_003
        '
        Me.Btn_003.Location = New System.Drawing.Point(672, 200)
        Me.Btn_003.Name = "Btn_003"
        Me.Btn_003.Size = New System.Drawing.Size(162, 30)
        Me.Btn_003.TabIndex = 5
        Me.Btn_003.Text = "PSI値最大補正"
        Me.Btn_003.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(672, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 15)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "N軸回転角（時計回り）"
        '
        'txt_rad
        '
        Me.txt_rad.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_rad.Location = New System.Drawing.Point(672, 168)
        Me.txt_rad.Name = "txt_rad"
        Me.txt_rad.Size = New System.Drawing.Size(72, 22)
        Me.txt_rad.TabIndex = 3
        Me.txt_rad.Text = "0"
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.FileName = "OpenFileDialog1"
        '
        'Lbl_title_ew
        '
        Me.Lbl_title_ew.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_title_ew.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_title_ew.Location = New System.Drawing.Point(348, 18)
        Me.Lbl_title_ew.Name = "Lbl_title_ew"
        Me.Lbl_title_ew.Size = New System.Drawing.Size(276, 18)
        Me.Lbl_title_ew.TabIndex = 83
        Me.Lbl_title_ew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic_EW
        '
        Me.Pic_EW.BackColor = System.Drawing.Color.White
        Me.Pic_EW.Location = New System.Drawing.Point(768, 324)
        Me.Pic_EW.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_EW.Name = "Pic_EW"
        Me.Pic_EW.Size = New System.Drawing.Size(552, 192)
        Me.Pic_EW.TabIndex = 85
        Me.Pic_EW.TabStop = False
        Me.Pic_EW.Visible = False
        '
        'Pic_NS
        '
        Me.Pic_NS.BackColor = System.Drawing.Color.White
        Me.Pic_NS.Location = New System.Drawing.Point(792, 234)
        Me.Pic_NS.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_NS.Name = "Pic_NS"
        Me.Pic_NS.Size = New System.Drawing.Size(552, 192)
        Me.Pic_NS.TabIndex = 84
        Me.Pic_NS.TabStop = False
        Me.Pic_NS.Visible = False
        '
        'wave1
        '
        Me.wave1.AutoSize = True
        Me.wave1.Location = New System.Drawing.Point(684, 306)
        Me.wave1.Name = "wave1"
        Me.wave1.Size = New System.Drawing.Size(48, 15)
        Me.wave1.TabIndex = 86
        Me.wave1.Text = "Label2"
        Me.wave1.Visible = False
        '
        'wave2
        '
        Me.wave2.AutoSize = True
        Me.wave2.Location = New System.Drawing.Point(684, 324)
        Me.wave2.Name = "wave2"
        Me.wave2.Size = New System.Drawing.Size(48, 15)
        Me.wave2.TabIndex = 87
        Me.wave2.Text = "Label2"
        Me.wave2.Visible = False
        '
        'Tab_wave
        '
        Me.Tab_wave.Controls.Add(Me.TabPage13)
        Me.Tab_wave.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_wave.ItemSize = New System.Drawing.Size(390, 21)
        Me.Tab_wave.Location = New System.Drawing.Point(168, 222)
        Me.Tab_wave.Name = "Tab_wave"
        Me.Tab_wave.SelectedIndex = 0
        Me.Tab_wave.Size = New System.Drawing.Size(390, 144)
        Me.Tab_wave.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_wave.TabIndex = 88
        Me.Tab_wave.Visible = False
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage13.Controls.Add(Me.Lbl_wave)
        Me.TabPage13.Controls.Add(Me.PrgBar_04)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(382, 115)
        Me.TabPage13.TabIndex = 0
        Me.TabPage13.Text = "処理状況"
        '
        'Lbl_wave
        '
        Me.Lbl_wave.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_wave.Location = New System.Drawing.Point(36, 24)
        Me.Lbl_wave.Name = "Lbl_wave"
        Me.Lbl_wave.Size = New System.Drawing.Size(312, 30)
        Me.Lbl_wave.TabIndex = 1
        Me.Lbl_wave.Text = "Label28"
        Me.Lbl_wave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrgBar_04
        '
        Me.PrgBar_04.Location = New System.Drawing.Point(36, 66)
        Me.PrgBar_04.MarqueeAnimationSpeed = 1
        Me.PrgBar_04.Name = "PrgBar_04"
        Me.PrgBar_04.Size = New System.Drawing.Size(312, 24)
        Me.PrgBar_04.Step = 1
        Me.PrgBar_04.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PrgBar_04.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(672, 303)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(162, 30)
        Me.Button1.TabIndex = 89
        Me.Button1.Text = "最大補正の詳細"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Dialog14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 583)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Tab_wave)
        Me.Controls.Add(Me.wave2)
        Me.Controls.Add(Me.wave1)
        Me.Controls.Add(Me.Pic_EW)
        Me.Controls.Add(Me.Pic_NS)
        Me.Controls.Add(Me.Lbl_title_ew)
        Me.Controls.Add(Me.txt_rad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Btn_003)
        Me.Controls.Add(Me.Btn_004)
        Me.Controls.Add(Me.Btn_005)
        Me.Controls.Add(Me.Btn_006)
        Me.Controls.Add(Me.Print)
        Me.Controls.Add(Me.Btn_001)
        Me.Controls.Add(Me.Btn_002)
        Me.Controls.Add(Me.Btn_007)
        Me.Controls.Add(Me.Lbl_title2)
        Me.Controls.Add(Me.Pic_補正後時刻歴)
        Me.Controls.Add(Me.Pic_補正後時刻歴軸値)
        Me.Controls.Add(Me.lbl_title_ns)
        Me.Controls.Add(Me.Pic_加速度時刻歴)
        Me.Controls.Add(Me.Pic_加速度時刻歴軸値)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog14"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "2成分合成波の角度補正"
        CType(Me.Pic_補正後時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_補正後時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_EW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_NS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_wave.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Print As System.Windows.Forms.Button
    Friend WithEvents Btn_001 As System.Windows.Forms.Button
    Friend WithEvents Btn_002 As System.Windows.Forms.Button
    Friend WithEvents Btn_007 As System.Windows.Forms.Button
    Friend WithEvents Lbl_title2 As System.Windows.Forms.Label
    Friend WithEvents Pic_補正後時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_補正後時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_title_ns As System.Windows.Forms.Label
    Friend WithEvents Pic_加速度時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_加速度時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_006 As System.Windows.Forms.Button
    Friend WithEvents Btn_005 As System.Windows.Forms.Button
    Friend WithEvents Btn_004 As System.Windows.Forms.Button
    Friend WithEvents Btn_003 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_rad As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Lbl_title_ew As System.Windows.Forms.Label
    Friend WithEvents Pic_EW As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_NS As System.Windows.Forms.PictureBox
    Friend WithEvents wave1 As System.Windows.Forms.Label
    Friend WithEvents wave2 As System.Windows.Forms.Label
    Friend WithEvents Tab_wave As System.Windows.Forms.TabControl
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_wave As System.Windows.Forms.Label
    Friend WithEvents PrgBar_04 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button1 As Button
End Class
