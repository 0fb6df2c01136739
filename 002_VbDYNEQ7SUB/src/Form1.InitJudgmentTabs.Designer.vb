Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '*** 注意: 以下の手順は、Windows フォーム デザイナーで必要です。 
        '*** Windows フォーム デザイナーを使用して変更できます。 
        '*** コード エディターを使って変更しないでください。
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox24.Location = New System.Drawing.Point(582, 12)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(162, 144)
        Me.GroupBox24.TabIndex = 33
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "４：液状化判定"
        '
        'Btn_0611
        '
        Me.Btn_0611.Location = New System.Drawing.Point(18, 96)
        Me.Btn_0611.Name = "Btn_0611"
        Me.Btn_0611.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0611.TabIndex = 38
        Me.Btn_0611.Text = "予測・判定"
        Me.Btn_0611.UseVisualStyleBackColor = True
        '
        'Btn_0610
        '
        Me.Btn_0610.Location = New System.Drawing.Point(18, 60)
        Me.Btn_0610.Name = "Btn_0610"
        Me.Btn_0610.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0610.TabIndex = 37
        Me.Btn_0610.Text = "土質設定"
        Me.Btn_0610.UseVisualStyleBackColor = True
        '
        'Btn_0609
        '
        Me.Btn_0609.Location = New System.Drawing.Point(18, 24)
        Me.Btn_0609.Name = "Btn_0609"
        Me.Btn_0609.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0609.TabIndex = 36
        Me.Btn_0609.Text = "単重設定"
        Me.Btn_0609.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Lbl_0610)
        Me.GroupBox23.Controls.Add(Me.Lbl_0609)
        Me.GroupBox23.Controls.Add(Me.Btn_0608)
        Me.GroupBox23.Controls.Add(Me.Btn_0607)
        Me.GroupBox23.Location = New System.Drawing.Point(408, 12)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(162, 144)
        Me.GroupBox23.TabIndex = 32
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "３：解析実行"
        '
        'Lbl_0610
        '
        Me.Lbl_0610.AutoSize = True
        Me.Lbl_0610.Location = New System.Drawing.Point(60, 102)
        Me.Lbl_0610.Name = "Lbl_0610"
        Me.Lbl_0610.Size = New System.Drawing.Size(0, 15)
        Me.Lbl_0610.TabIndex = 39
        '
        'Lbl_0609
        '
        Me.Lbl_0609.AutoSize = True
        Me.Lbl_0609.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0609.Location = New System.Drawing.Point(18, 102)
        Me.Lbl_0609.Name = "Lbl_0609"
        Me.Lbl_0609.Size = New System.Drawing.Size(55, 15)
        Me.Lbl_0609.TabIndex = 38
        Me.Lbl_0609.Text = "標高："
        '
        'Btn_0608
        '
        Me.Btn_0608.Location = New System.Drawing.Point(18, 60)
        Me.Btn_0608.Name = "Btn_0608"
        Me.Btn_0608.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0608.TabIndex = 35
        Me.Btn_0608.Text = "解析結果表示"
        Me.Btn_0608.UseVisualStyleBackColor = True
        '
        'Btn_0607
        '
        Me.Btn_0607.Location = New System.Drawing.Point(18, 24)
        Me.Btn_0607.Name = "Btn_0607"
        Me.Btn_0607.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0607.TabIndex = 34
        Me.Btn_0607.Text = "解析実行"
        Me.Btn_0607.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Btn_0606)
        Me.GroupBox22.Controls.Add(Me.Btn_0605)
        Me.GroupBox22.Controls.Add(Me.Btn_0604)
        Me.GroupBox22.Location = New System.Drawing.Point(180, 12)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(216, 144)
        Me.GroupBox22.TabIndex = 31
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "２：入力地震波の読込み"
        '
        'Btn_0606
        '
        Me.Btn_0606.Location = New System.Drawing.Point(18, 96)
        Me.Btn_0606.Name = "Btn_0606"
        Me.Btn_0606.Size = New System.Drawing.Size(180, 30)
        Me.Btn_0606.TabIndex = 36
        Me.Btn_0606.Text = "入力波形表示"
        Me.Btn_0606.UseVisualStyleBackColor = True
        '
        'Btn_0605
        '
        Me.Btn_0605.Location = New System.Drawing.Point(18, 60)
        Me.Btn_0605.Name = "Btn_0605"
        Me.Btn_0605.Size = New System.Drawing.Size(180, 30)
        Me.Btn_0605.TabIndex = 35
        Me.Btn_0605.Text = "港湾施設研究室ﾌｫｰﾏｯﾄ"
        Me.Btn_0605.UseVisualStyleBackColor = True
        '
        'Btn_0604
        '
        Me.Btn_0604.Location = New System.Drawing.Point(18, 24)
        Me.Btn_0604.Name = "Btn_0604"
        Me.Btn_0604.Size = New System.Drawing.Size(180, 30)
        Me.Btn_0604.TabIndex = 34
        Me.Btn_0604.Text = "簡易ﾌｫｰﾏｯﾄ"
        Me.Btn_0604.UseVisualStyleBackColor = True
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(18, 426)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(0, 15)
        Me.Label151.TabIndex = 21
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(18, 18)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(192, 15)
        Me.Label148.TabIndex = 30
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(18, 36)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(189, 15)
        Me.Label147.TabIndex = 31
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(18, 54)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(155, 15)
        Me.Label146.TabIndex = 32
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(18, 72)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(87, 15)
        Me.Label145.TabIndex = 33
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(18, 90)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(87, 15)
        Me.Label144.TabIndex = 34
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(18, 108)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(87, 15)
        Me.Label143.TabIndex = 35
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(18, 126)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(87, 15)
        Me.Label142.TabIndex = 36
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(18, 144)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(87, 15)
        Me.Label141.TabIndex = 37
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(216, 72)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(87, 15)
        Me.Label140.TabIndex = 38
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(216, 90)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(87, 15)
        Me.Label139.TabIndex = 39
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(210, 108)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(95, 15)
        Me.Label138.TabIndex = 40
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(210, 126)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(95, 15)
        Me.Label137.TabIndex = 41
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(210, 144)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(103, 15)
        Me.Label133.TabIndex = 42
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.SystemColors.Info
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(12, 174)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(366, 30)
        Me.Panel14.TabIndex = 43
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.ForeColor = System.Drawing.Color.Red
        Me.Label130.Location = New System.Drawing.Point(6, 6)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(217, 15)
        Me.Label130.TabIndex = 32
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.ForeColor = System.Drawing.Color.Red
        Me.Label129.Location = New System.Drawing.Point(6, 6)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(431, 15)
        Me.Label129.TabIndex = 32
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.ForeColor = System.Drawing.Color.Red
        Me.Label128.Location = New System.Drawing.Point(6, 24)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(432, 15)
        Me.Label128.TabIndex = 33
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.ForeColor = System.Drawing.Color.Red
        Me.Label127.Location = New System.Drawing.Point(6, 42)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(483, 15)
        Me.Label127.TabIndex = 34
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(18, 18)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(47, 15)
        Me.Label126.TabIndex = 30
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(18, 36)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(134, 15)
        Me.Label125.TabIndex = 31
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(18, 54)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(139, 15)
        Me.Label124.TabIndex = 32
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(18, 72)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(119, 15)
        Me.Label123.TabIndex = 33
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(18, 90)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(119, 15)
        Me.Label122.TabIndex = 34
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(18, 108)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(192, 15)
        Me.Label121.TabIndex = 35
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(18, 126)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(192, 15)
        Me.Label120.TabIndex = 36
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.Info
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(12, 156)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(366, 54)
        Me.Panel11.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(6, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(356, 15)
        Me.Label5.TabIndex = 32
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(18, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(320, 13)
        Me.Label4.TabIndex = 34
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.FileName = "OpenFileDialog3"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(774, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 36)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(702, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 36)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'TabPage17
        '
        Me.TabPage17.BackColor = System.Drawing.Color.Transparent
        Me.TabPage17.Controls.Add(Me.PictureBox9)
        Me.TabPage17.Controls.Add(Me.PictureBox8)
        Me.TabPage17.Controls.Add(Me.PictureBox7)
        Me.TabPage17.Controls.Add(Me.Pic_0301)
        Me.TabPage17.Controls.Add(Me.Pic_液状化予測)
        Me.TabPage17.Controls.Add(Me.Pic_液状化予測軸値)
        Me.TabPage17.Location = New System.Drawing.Point(4, 28)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(928, 550)
        Me.TabPage17.TabIndex = 3
        Me.TabPage17.Text = "Ⅰ～Ⅳの判定図"
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(236, 487)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(121, 18)
        Me.PictureBox9.TabIndex = 11
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(32, 241)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(17, 64)
        Me.PictureBox8.TabIndex = 10
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(542, 37)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(373, 225)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 9
        Me.PictureBox7.TabStop = False
        '
        'Pic_0301
        '
        Me.Pic_0301.Image = CType(resources.GetObject("Pic_0301.Image"), System.Drawing.Image)
        Me.Pic_0301.Location = New System.Drawing.Point(524, 343)
        Me.Pic_0301.Name = "Pic_0301"
        Me.Pic_0301.Size = New System.Drawing.Size(35, 103)
        Me.Pic_0301.TabIndex = 8
        Me.Pic_0301.TabStop = False
        '
        'Pic_液状化予測
        '
        Me.Pic_液状化予測.BackColor = System.Drawing.Color.White
        Me.Pic_液状化予測.Location = New System.Drawing.Point(74, 43)
        Me.Pic_液状化予測.Margin = New System.Windows.Forms.Padding(0)
        Me.Pic_液状化予測.Name = "Pic_液状化予測"
        Me.Pic_液状化予測.Size = New System.Drawing.Size(421, 421)
        Me.Pic_液状化予測.TabIndex = 6
        Me.Pic_液状化予測.TabStop = False
        '
        'Pic_液状化予測軸値
        '
        Me.Pic_液状化予測軸値.Location = New System.Drawing.Point(14, 25)
        Me.Pic_液状化予測軸値.Margin = New System.Windows.Forms.Padding(0)
        Me.Pic_液状化予測軸値.Name = "Pic_液状化予測軸値"
        Me.Pic_液状化予測軸値.Size = New System.Drawing.Size(500, 500)
        Me.Pic_液状化予測軸値.TabIndex = 7
        Me.Pic_液状化予測軸値.TabStop = False
        '
        'TabPage16
        '
        Me.TabPage16.BackColor = System.Drawing.Color.Transparent
        Me.TabPage16.Controls.Add(Me.Btn_0301)
        Me.TabPage16.Controls.Add(Me.AeC_GRID7)
        Me.TabPage16.Location = New System.Drawing.Point(4, 28)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(928, 550)
        Me.TabPage16.TabIndex = 2
        Me.TabPage16.Text = "地震動波形補正"
        '
        'Btn_0301
        '
        Me.Btn_0301.Location = New System.Drawing.Point(114, 450)
        Me.Btn_0301.Name = "Btn_0301"
        Me.Btn_0301.Size = New System.Drawing.Size(240, 36)
        Me.Btn_0301.TabIndex = 50
        Me.Btn_0301.Text = "せん断時刻歴の確認"
        Me.Btn_0301.UseVisualStyleBackColor = True
        Me.Btn_0301.Visible = False
        '
        'TabPage15
        '
        Me.TabPage15.BackColor = System.Drawing.Color.Transparent
        Me.TabPage15.Controls.Add(Me.Panel8)
        Me.TabPage15.Controls.Add(Me.AeC_GRID6)
        Me.TabPage15.Location = New System.Drawing.Point(4, 28)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(928, 550)
        Me.TabPage15.TabIndex = 1
        Me.TabPage15.Text = "液状化判定"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Info
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label98)
        Me.Panel8.Controls.Add(Me.Label134)
        Me.Panel8.Controls.Add(Me.Label135)
        Me.Panel8.Controls.Add(Me.Label136)
        Me.Panel8.Location = New System.Drawing.Point(527, 449)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(384, 90)
        Me.Panel8.TabIndex = 48
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.ForeColor = System.Drawing.Color.Red
        Me.Label98.Location = New System.Drawing.Point(6, 66)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(289, 15)
        Me.Label98.TabIndex = 35
        Me.Label98.Text = "*3：等価N値算定式の適用範囲外（等価N値）"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.ForeColor = System.Drawing.Color.Red
        Me.Label134.Location = New System.Drawing.Point(6, 48)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(309, 15)
        Me.Label134.TabIndex = 34
        Me.Label134.Text = "*2：等価N値算定式の適用範囲外（有効上載圧）"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.ForeColor = System.Drawing.Color.Red
        Me.Label135.Location = New System.Drawing.Point(6, 30)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(133, 15)
        Me.Label135.TabIndex = 33
        Me.Label135.Text = "*1：判定図の領域外"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.ForeColor = System.Drawing.Color.Red
        Me.Label136.Location = New System.Drawing.Point(6, 6)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(187, 15)
        Me.Label136.TabIndex = 32
        Me.Label136.Text = "液状化判定が不可となる原因"
        '
        'Tab_08
        '
        Me.Tab_08.Controls.Add(Me.TabPage15)
        Me.Tab_08.Controls.Add(Me.TabPage16)
        Me.Tab_08.Controls.Add(Me.TabPage17)
        Me.Tab_08.Controls.Add(Me.TabPage4)
        Me.Tab_08.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_08.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_08.Location = New System.Drawing.Point(1062, 150)
        Me.Tab_08.Name = "Tab_08"
        Me.Tab_08.SelectedIndex = 0
        Me.Tab_08.Size = New System.Drawing.Size(936, 582)
        Me.Tab_08.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_08.TabIndex = 27
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.Gpb_d1501)
        Me.TabPage4.Controls.Add(Me.Gpb_d1502)
        Me.TabPage4.Controls.Add(Me.Btn_d1501)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Pic_せん断時刻歴)
        Me.TabPage4.Controls.Add(Me.Pic_せん断時刻歴軸値)
        Me.TabPage4.Location = New System.Drawing.Point(4, 28)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(928, 550)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "せん断時刻歴"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 396)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(312, 144)
        Me.GroupBox3.TabIndex = 50
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "有効波数とせん断応力"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(18, 24)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(282, 108)
        Me.TextBox1.TabIndex = 48
        '
        'Gpb_d1501
        '
        Me.Gpb_d1501.Controls.Add(Me.Lbl_d1501)
        Me.Gpb_d1501.Controls.Add(Me.Opb_d1502)
        Me.Gpb_d1501.Controls.Add(Me.Opb_d1501)
        Me.Gpb_d1501.Controls.Add(Me.Cmb_d1501)
        Me.Gpb_d1501.Location = New System.Drawing.Point(12, 330)
        Me.Gpb_d1501.Name = "Gpb_d1501"
        Me.Gpb_d1501.Size = New System.Drawing.Size(312, 60)
        Me.Gpb_d1501.TabIndex = 47
        Me.Gpb_d1501.TabStop = False
        Me.Gpb_d1501.Text = "表示対象"
        '
        'Lbl_d1501
        '
        Me.Lbl_d1501.AutoSize = True
        Me.Lbl_d1501.Location = New System.Drawing.Point(138, 30)
        Me.Lbl_d1501.Name = "Lbl_d1501"
        Me.Lbl_d1501.Size = New System.Drawing.Size(28, 15)
        Me.Lbl_d1501.TabIndex = 12
        Me.Lbl_d1501.Text = "No."
        '
        'Opb_d1502
        '
        Me.Opb_d1502.AutoSize = True
        Me.Opb_d1502.Location = New System.Drawing.Point(24, 36)
        Me.Opb_d1502.Name = "Opb_d1502"
        Me.Opb_d1502.Size = New System.Drawing.Size(92, 19)
        Me.Opb_d1502.TabIndex = 5
        Me.Opb_d1502.Text = "0.65τmax"
        Me.Opb_d1502.UseVisualStyleBackColor = True
        '
        'Opb_d1501
        '
        Me.Opb_d1501.AutoSize = True
        Me.Opb_d1501.Checked = True
        Me.Opb_d1501.Location = New System.Drawing.Point(24, 18)
        Me.Opb_d1501.Name = "Opb_d1501"
        Me.Opb_d1501.Size = New System.Drawing.Size(87, 19)
        Me.Opb_d1501.TabIndex = 4
        Me.Opb_d1501.TabStop = True
        Me.Opb_d1501.Text = "波形タイプ"
        Me.Opb_d1501.UseVisualStyleBackColor = True
        '
        'Cmb_d1501
        '
        Me.Cmb_d1501.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_d1501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmb_d1501.FormattingEnabled = True
        Me.Cmb_d1501.Location = New System.Drawing.Point(168, 24)
        Me.Cmb_d1501.Name = "Cmb_d1501"
        Me.Cmb_d1501.Size = New System.Drawing.Size(132, 23)
        Me.Cmb_d1501.TabIndex = 3
        '
        'Gpb_d1502
        '
        Me.Gpb_d1502.Controls.Add(Me.Lbl_d1504)
        Me.Gpb_d1502.Controls.Add(Me.Lbl_d1503)
        Me.Gpb_d1502.Controls.Add(Me.Lbl_d1502)
        Me.Gpb_d1502.Controls.Add(Me.Txt_d1502)
        Me.Gpb_d1502.Controls.Add(Me.Txt_d1501)
        Me.Gpb_d1502.Controls.Add(Me.Chk_d1501)
        Me.Gpb_d1502.Location = New System.Drawing.Point(336, 330)
        Me.Gpb_d1502.Name = "Gpb_d1502"
        Me.Gpb_d1502.Size = New System.Drawing.Size(354, 60)
        Me.Gpb_d1502.TabIndex = 46
        Me.Gpb_d1502.TabStop = False
        Me.Gpb_d1502.Text = "時間軸オプション"
        '
        'Lbl_d1504
        '
        Me.Lbl_d1504.AutoSize = True
        Me.Lbl_d1504.Location = New System.Drawing.Point(234, 30)
        Me.Lbl_d1504.Name = "Lbl_d1504"
        Me.Lbl_d1504.Size = New System.Drawing.Size(22, 15)
        Me.Lbl_d1504.TabIndex = 11
        Me.Lbl_d1504.Text = "秒"
        '
        'Lbl_d1503
        '
        Me.Lbl_d1503.AutoSize = True
        Me.Lbl_d1503.Location = New System.Drawing.Point(114, 30)
        Me.Lbl_d1503.Name = "Lbl_d1503"
        Me.Lbl_d1503.Size = New System.Drawing.Size(62, 15)
        Me.Lbl_d1503.TabIndex = 10
        Me.Lbl_d1503.Text = "秒　終了"
        '
        'Lbl_d1502
        '
        Me.Lbl_d1502.AutoSize = True
        Me.Lbl_d1502.Location = New System.Drawing.Point(18, 30)
        Me.Lbl_d1502.Name = "Lbl_d1502"
        Me.Lbl_d1502.Size = New System.Drawing.Size(37, 15)
        Me.Lbl_d1502.TabIndex = 9
        Me.Lbl_d1502.Text = "開始"
        '
        'Txt_d1502
        '
        Me.Txt_d1502.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_d1502.Location = New System.Drawing.Point(180, 24)
        Me.Txt_d1502.Name = "Txt_d1502"
        Me.Txt_d1502.Size = New System.Drawing.Size(54, 22)
        Me.Txt_d1502.TabIndex = 7
        Me.Txt_d1502.Text = "0"
        '
        'Txt_d1501
        '
        Me.Txt_d1501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_d1501.Location = New System.Drawing.Point(60, 24)
        Me.Txt_d1501.Name = "Txt_d1501"
        Me.Txt_d1501.Size = New System.Drawing.Size(54, 22)
        Me.Txt_d1501.TabIndex = 6
        Me.Txt_d1501.Text = "0"
        '
        'Chk_d1501
        '
        Me.Chk_d1501.AutoSize = True
        Me.Chk_d1501.Location = New System.Drawing.Point(264, 29)
        Me.Chk_d1501.Name = "Chk_d1501"
        Me.Chk_d1501.Size = New System.Drawing.Size(71, 19)
        Me.Chk_d1501.TabIndex = 8
        Me.Chk_d1501.Text = "最大値"
        Me.Chk_d1501.UseVisualStyleBackColor = True
        '
        'Btn_d1501
        '
        Me.Btn_d1501.Location = New System.Drawing.Point(714, 348)
        Me.Btn_d1501.Name = "Btn_d1501"
        Me.Btn_d1501.Size = New System.Drawing.Size(150, 30)
        Me.Btn_d1501.TabIndex = 45
        Me.Btn_d1501.Text = "名前を付けて保存"
        Me.Btn_d1501.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Gainsboro
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(276, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(288, 18)
        Me.Label28.TabIndex = 44
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic_せん断時刻歴
        '
        Me.Pic_せん断時刻歴.BackColor = System.Drawing.Color.White
        Me.Pic_せん断時刻歴.Location = New System.Drawing.Point(78, 36)
        Me.Pic_せん断時刻歴.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_せん断時刻歴.Name = "Pic_せん断時刻歴"
        Me.Pic_せん断時刻歴.Size = New System.Drawing.Size(690, 240)
        Me.Pic_せん断時刻歴.TabIndex = 42
        Me.Pic_せん断時刻歴.TabStop = False
        '
        'Pic_せん断時刻歴軸値
        '
        Me.Pic_せん断時刻歴軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_せん断時刻歴軸値.Location = New System.Drawing.Point(10, 9)
        Me.Pic_せん断時刻歴軸値.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_せん断時刻歴軸値.Name = "Pic_せん断時刻歴軸値"
        Me.Pic_せん断時刻歴軸値.Size = New System.Drawing.Size(776, 310)
        Me.Pic_せん断時刻歴軸値.TabIndex = 43
        Me.Pic_せん断時刻歴軸値.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(246, 414)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 243)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
        '
        'Pic_柱状図
        '
        Me.Pic_柱状図.BackColor = System.Drawing.Color.Black
        Me.Pic_柱状図.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic_柱状図.Location = New System.Drawing.Point(6, 96)
        Me.Pic_柱状図.Name = "Pic_柱状図"
        Me.Pic_柱状図.Size = New System.Drawing.Size(312, 576)
        Me.Pic_柱状図.TabIndex = 15
        Me.Pic_柱状図.TabStop = False
        '
        'Pic_BMP
        '
        Me.Pic_BMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_BMP.Location = New System.Drawing.Point(12, 102)
        Me.Pic_BMP.Name = "Pic_BMP"
        Me.Pic_BMP.Size = New System.Drawing.Size(150, 132)
        Me.Pic_BMP.TabIndex = 25
        Me.Pic_BMP.TabStop = False
        Me.Pic_BMP.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(570, 60)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(54, 24)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Tab_09
        '
        Me.Tab_09.Controls.Add(Me.TabPage5)
        Me.Tab_09.Controls.Add(Me.TabPage6)
        Me.Tab_09.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_09.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_09.Location = New System.Drawing.Point(1236, 72)
        Me.Tab_09.Name = "Tab_09"
        Me.Tab_09.SelectedIndex = 0
        Me.Tab_09.Size = New System.Drawing.Size(936, 582)
        Me.Tab_09.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_09.TabIndex = 29
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.Pic_漁港控え直杭3)
        Me.TabPage5.Controls.Add(Me.Pic_漁港控え直杭2)
        Me.TabPage5.Controls.Add(Me.Pic_漁港控え直杭1)
        Me.TabPage5.Controls.Add(Me.Lbl_0105)
        Me.TabPage5.Controls.Add(Me.Chk_0104)
        Me.TabPage5.Controls.Add(Me.Lbl_0103)
        Me.TabPage5.Controls.Add(Me.Lbl_0104)
        Me.TabPage5.Controls.Add(Me.Pic_二重矢板3)
        Me.TabPage5.Controls.Add(Me.Pic_二重矢板2)
        Me.TabPage5.Controls.Add(Me.Pic_自立矢板3)
        Me.TabPage5.Controls.Add(Me.Pic_自立矢板2)
        Me.TabPage5.Controls.Add(Me.Pic_控え組杭3)
        Me.TabPage5.Controls.Add(Me.Pic_控え組杭2)
        Me.TabPage5.Controls.Add(Me.Pic_控え直杭3)
        Me.TabPage5.Controls.Add(Me.Pic_控え直杭2)
        Me.TabPage5.Controls.Add(Me.Pic_係船岸3)
        Me.TabPage5.Controls.Add(Me.Pic_係船岸2)
        Me.TabPage5.Controls.Add(Me.Pic_防波堤)
        Me.TabPage5.Controls.Add(Me.Pic_セル式2)
        Me.TabPage5.Controls.Add(Me.Pic_セル式3)
        Me.TabPage5.Controls.Add(Me.Pic_控え組杭1)
        Me.TabPage5.Controls.Add(Me.Pic_控え直杭1)
        Me.TabPage5.Controls.Add(Me.Pic_係船岸土留め)
        Me.TabPage5.Controls.Add(Me.Pic_係船岸1)
        Me.TabPage5.Controls.Add(Me.Pic_防波堤マット有)
        Me.TabPage5.Controls.Add(Me.Pic_セル式1)
        Me.TabPage5.Controls.Add(Me.Pic_防波堤マット無)
        Me.TabPage5.Controls.Add(Me.Pic_漁港係船岸)
        Me.TabPage5.Controls.Add(Me.Pic_漁港)
        Me.TabPage5.Controls.Add(Me.Pic_二重矢板1)
        Me.TabPage5.Controls.Add(Me.Pic_自立矢板1)
        Me.TabPage5.Controls.Add(Me.Gpb_漁港)
        Me.TabPage5.Controls.Add(Me.Gpb_港湾)
        Me.TabPage5.Controls.Add(Me.Gpb_横桟橋)
        Me.TabPage5.Controls.Add(Me.Gpb_セル式)
        Me.TabPage5.Controls.Add(Me.Gpb_重力式防波堤)
        Me.TabPage5.Controls.Add(Me.Gpb_重力式係船岸)
        Me.TabPage5.Controls.Add(Me.Gpb_自立S型)
        Me.TabPage5.Controls.Add(Me.Gpb_控え矢板)
        Me.TabPage5.Controls.Add(Me.Gpb_自立C型)
        Me.TabPage5.Location = New System.Drawing.Point(4, 28)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(928, 550)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "フィルター条件"
        '
        'Pic_漁港控え直杭3
        '
        Me.Pic_漁港控え直杭3.BackColor = System.Drawing.Color.White
        Me.Pic_漁港控え直杭3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_漁港控え直杭3.Image = CType(resources.GetObject("Pic_漁港控え直杭3.Image"), System.Drawing.Image)
        Me.Pic_漁港控え直杭3.Location = New System.Drawing.Point(366, 336)
        Me.Pic_漁港控え直杭3.Name = "Pic_漁港控え直杭3"
        Me.Pic_漁港控え直杭3.Size = New System.Drawing.Size(192, 66)
        Me.Pic_漁港控え直杭3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_漁港控え直杭3.TabIndex = 102
        Me.Pic_漁港控え直杭3.TabStop = False
        '
        'Pic_漁港控え直杭2
        '
        Me.Pic_漁港控え直杭2.BackColor = System.Drawing.Color.Black
        Me.Pic_漁港控え直杭2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_漁港控え直杭2.Image = CType(resources.GetObject("Pic_漁港控え直杭2.Image"), System.Drawing.Image)
        Me.Pic_漁港控え直杭2.Location = New System.Drawing.Point(366, 240)
        Me.Pic_漁港控え直杭2.Name = "Pic_漁港控え直杭2"
        Me.Pic_漁港控え直杭2.Size = New System.Drawing.Size(192, 66)
        Me.Pic_漁港控え直杭2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_漁港控え直杭2.TabIndex = 101
        Me.Pic_漁港控え直杭2.TabStop = False
        '
        'Pic_漁港控え直杭1
        '
        Me.Pic_漁港控え直杭1.BackColor = System.Drawing.Color.White
        Me.Pic_漁港控え直杭1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_漁港控え直杭1.Image = CType(resources.GetObject("Pic_漁港控え直杭1.Image"), System.Drawing.Image)
        Me.Pic_漁港控え直杭1.Location = New System.Drawing.Point(6, 240)
        Me.Pic_漁港控え直杭1.Name = "Pic_漁港控え直杭1"
        Me.Pic_漁港控え直杭1.Size = New System.Drawing.Size(342, 264)
        Me.Pic_漁港控え直杭1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_漁港控え直杭1.TabIndex = 100
        Me.Pic_漁港控え直杭1.TabStop = False
        '
        'Lbl_0105
        '
        Me.Lbl_0105.AutoSize = True
        Me.Lbl_0105.Location = New System.Drawing.Point(360, 318)
        Me.Lbl_0105.Name = "Lbl_0105"
        Me.Lbl_0105.Size = New System.Drawing.Size(139, 15)
        Me.Lbl_0105.TabIndex = 69
        Me.Lbl_0105.Text = "照査用震度の特性値"
        '
        'Chk_0104
        '
        Me.Chk_0104.AutoSize = True
        Me.Chk_0104.Location = New System.Drawing.Point(294, 52)
        Me.Chk_0104.Name = "Chk_0104"
        Me.Chk_0104.Size = New System.Drawing.Size(245, 19)
        Me.Chk_0104.TabIndex = 71
        Me.Chk_0104.Text = "地盤を設定して固有周期を算出する"
        Me.Chk_0104.UseVisualStyleBackColor = True
        '
        'Lbl_0103
        '
        Me.Lbl_0103.AutoSize = True
        Me.Lbl_0103.Location = New System.Drawing.Point(366, 222)
        Me.Lbl_0103.Name = "Lbl_0103"
        Me.Lbl_0103.Size = New System.Drawing.Size(154, 15)
        Me.Lbl_0103.TabIndex = 70
        Me.Lbl_0103.Text = "継続時間補正の低減率"
        '
        'Lbl_0104
        '
        Me.Lbl_0104.AutoSize = True
        Me.Lbl_0104.Location = New System.Drawing.Point(6, 222)
        Me.Lbl_0104.Name = "Lbl_0104"
        Me.Lbl_0104.Size = New System.Drawing.Size(168, 15)
        Me.Lbl_0104.TabIndex = 68
        Me.Lbl_0104.Text = "周波数を勘案したフィルター"
        '
        'Pic_二重矢板3
        '
        Me.Pic_二重矢板3.BackColor = System.Drawing.Color.White
        Me.Pic_二重矢板3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_二重矢板3.Image = CType(resources.GetObject("Pic_二重矢板3.Image"), System.Drawing.Image)
        Me.Pic_二重矢板3.Location = New System.Drawing.Point(366, 336)
        Me.Pic_二重矢板3.Name = "Pic_二重矢板3"
        Me.Pic_二重矢板3.Size = New System.Drawing.Size(192, 66)
        Me.Pic_二重矢板3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_二重矢板3.TabIndex = 97
        Me.Pic_二重矢板3.TabStop = False
        '
        'Pic_二重矢板2
        '
        Me.Pic_二重矢板2.BackColor = System.Drawing.Color.Black
        Me.Pic_二重矢板2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_二重矢板2.Image = CType(resources.GetObject("Pic_二重矢板2.Image"), System.Drawing.Image)
        Me.Pic_二重矢板2.Location = New System.Drawing.Point(366, 240)
        Me.Pic_二重矢板2.Name = "Pic_二重矢板2"
        Me.Pic_二重矢板2.Size = New System.Drawing.Size(192, 66)
        Me.Pic_二重矢板2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_二重矢板2.TabIndex = 96
        Me.Pic_二重矢板2.TabStop = False
        '
        'Pic_自立矢板3
        '
        Me.Pic_自立矢板3.BackColor = System.Drawing.Color.White
        Me.Pic_自立矢板3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_自立矢板3.Image = CType(resources.GetObject("Pic_自立矢板3.Image"), System.Drawing.Image)
        Me.Pic_自立矢板3.Location = New System.Drawing.Point(366, 336)
        Me.Pic_自立矢板3.Name = "Pic_自立矢板3"
        Me.Pic_自立矢板3.Size = New System.Drawing.Size(192, 66)
        Me.Pic_自立矢板3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_自立矢板3.TabIndex = 94
        Me.Pic_自立矢板3.TabStop = False
        '
        'Pic_自立矢板2
        '
        Me.Pic_自立矢板2.BackColor = System.Drawing.Color.Black
        Me.Pic_自立矢板2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_自立矢板2.Image = CType(resources.GetObject("Pic_自立矢板2.Image"), System.Drawing.Image)
        Me.Pic_自立矢板2.Location = New System.Drawing.Point(366, 240)
        Me.Pic_自立矢板2.Name = "Pic_自立矢板2"
        Me.Pic_自立矢板2.Size = New System.Drawing.Size(192, 66)
        Me.Pic_自立矢板2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_自立矢板2.TabIndex = 93
        Me.Pic_自立矢板2.TabStop = False
        '
        'Pic_控え組杭3
        '
        Me.Pic_控え組杭3.BackColor = System.Drawing.Color.White
        Me.Pic_控え組杭3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_控え組杭3.Image = CType(resources.GetObject("Pic_控え組杭3.Image"), System.Drawing.Image)
        Me.Pic_控え組杭3.Location = New System.Drawing.Point(366, 336)
        Me.Pic_控え組杭3.Name = "Pic_控え組杭3"
        Me.Pic_控え組杭3.Size = New System.Drawing.Size(192, 66)
        Me.Pic_控え組杭3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_控え組杭3.TabIndex = 91
        Me.Pic_控え組杭3.TabStop = False
        '
        'Pic_控え組杭2
        '
        Me.Pic_控え組杭2.BackColor = System.Drawing.Color.Black
        Me.Pic_控え組杭2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_控え組杭2.Image = CType(resources.GetObject("Pic_控え組杭2.Image"), System.Drawing.Image)
        Me.Pic_控え組杭2.Location = New System.Drawing.Point(366, 240)
        Me.Pic_控え組杭2.Name = "Pic_控え組杭2"
        Me.Pic_控え組杭2.Size = New System.Drawing.Size(192, 66)
        Me.Pic_控え組杭2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_控え組杭2.TabIndex = 90
        Me.Pic_控え組杭2.TabStop = False
        '
        'Pic_控え直杭3
        '
        Me.Pic_控え直杭3.BackColor = System.Drawing.Color.White
        Me.Pic_控え直杭3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_控え直杭3.Image = CType(resources.GetObject("Pic_控え直杭3.Image"), System.Drawing.Image)
        Me.Pic_控え直杭3.Location = New System.Drawing.Point(366, 336)
        Me.Pic_控え直杭3.Name = "Pic_控え直杭3"
        Me.Pic_控え直杭3.Size = New System.Drawing.Size(192, 66)
        Me.Pic_控え直杭3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_控え直杭3.TabIndex = 88
        Me.Pic_控え直杭3.TabStop = False
        '
        'Pic_控え直杭2
        '
        Me.Pic_控え直杭2.BackColor = System.Drawing.Color.Black
        Me.Pic_控え直杭2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_控え直杭2.Image = CType(resources.GetObject("Pic_控え直杭2.Image"), System.Drawing.Image)
        Me.Pic_控え直杭2.Location = New System.Drawing.Point(366, 240)
        Me.Pic_控え直杭2.Name = "Pic_控え直杭2"
        Me.Pic_控え直杭2.Size = New System.Drawing.Size(192, 66)
        Me.Pic_控え直杭2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_控え直杭2.TabIndex = 87
        Me.Pic_控え直杭2.TabStop = False
        '
        'Pic_係船岸3
        '
        Me.Pic_係船岸3.BackColor = System.Drawing.Color.White
        Me.Pic_係船岸3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_係船岸3.Image = CType(resources.GetObject("Pic_係船岸3.Image"), System.Drawing.Image)
        Me.Pic_係船岸3.Location = New System.Drawing.Point(366, 336)
        Me.Pic_係船岸3.Name = "Pic_係船岸3"
        Me.Pic_係船岸3.Size = New System.Drawing.Size(192, 66)
        Me.Pic_係船岸3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_係船岸3.TabIndex = 84
        Me.Pic_係船岸3.TabStop = False
        '
        'Pic_係船岸2
        '
        Me.Pic_係船岸2.BackColor = System.Drawing.Color.Black
        Me.Pic_係船岸2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_係船岸2.Image = CType(resources.GetObject("Pic_係船岸2.Image"), System.Drawing.Image)
        Me.Pic_係船岸2.Location = New System.Drawing.Point(366, 240)
        Me.Pic_係船岸2.Name = "Pic_係船岸2"
        Me.Pic_係船岸2.Size = New System.Drawing.Size(192, 66)
        Me.Pic_係船岸2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_係船岸2.TabIndex = 83
        Me.Pic_係船岸2.TabStop = False
        '
        'Pic_防波堤
        '
        Me.Pic_防波堤.BackColor = System.Drawing.Color.White
        Me.Pic_防波堤.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_防波堤.Image = CType(resources.GetObject("Pic_防波堤.Image"), System.Drawing.Image)
        Me.Pic_防波堤.Location = New System.Drawing.Point(366, 336)
        Me.Pic_防波堤.Name = "Pic_防波堤"
        Me.Pic_防波堤.Size = New System.Drawing.Size(192, 66)
        Me.Pic_防波堤.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Pic_防波堤.TabIndex = 81
        Me.Pic_防波堤.TabStop = False
        '
        'Pic_セル式2
        '
        Me.Pic_セル式2.BackColor = System.Drawing.Color.Black
        Me.Pic_セル式2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_セル式2.Image = CType(resources.GetObject("Pic_セル式2.Image"), System.Drawing.Image)
        Me.Pic_セル式2.Location = New System.Drawing.Point(366, 240)
        Me.Pic_セル式2.Name = "Pic_セル式2"
        Me.Pic_セル式2.Size = New System.Drawing.Size(192, 66)
        Me.Pic_セル式2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_セル式2.TabIndex = 78
        Me.Pic_セル式2.TabStop = False
        '
        'Pic_セル式3
        '
        Me.Pic_セル式3.BackColor = System.Drawing.Color.Black
        Me.Pic_セル式3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_セル式3.Image = CType(resources.GetObject("Pic_セル式3.Image"), System.Drawing.Image)
        Me.Pic_セル式3.Location = New System.Drawing.Point(366, 336)
        Me.Pic_セル式3.Name = "Pic_セル式3"
        Me.Pic_セル式3.Size = New System.Drawing.Size(192, 66)
        Me.Pic_セル式3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_セル式3.TabIndex = 77
        Me.Pic_セル式3.TabStop = False
        '
        'Pic_控え組杭1
        '
        Me.Pic_控え組杭1.BackColor = System.Drawing.Color.White
        Me.Pic_控え組杭1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_控え組杭1.Image = CType(resources.GetObject("Pic_控え組杭1.Image"), System.Drawing.Image)
        Me.Pic_控え組杭1.Location = New System.Drawing.Point(6, 240)
        Me.Pic_控え組杭1.Name = "Pic_控え組杭1"
        Me.Pic_控え組杭1.Size = New System.Drawing.Size(342, 264)
        Me.Pic_控え組杭1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_控え組杭1.TabIndex = 89
        Me.Pic_控え組杭1.TabStop = False
        '
        'Pic_控え直杭1
        '
        Me.Pic_控え直杭1.BackColor = System.Drawing.Color.White
        Me.Pic_控え直杭1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_控え直杭1.Image = CType(resources.GetObject("Pic_控え直杭1.Image"), System.Drawing.Image)
        Me.Pic_控え直杭1.Location = New System.Drawing.Point(6, 240)
        Me.Pic_控え直杭1.Name = "Pic_控え直杭1"
        Me.Pic_控え直杭1.Size = New System.Drawing.Size(342, 264)
        Me.Pic_控え直杭1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_控え直杭1.TabIndex = 86
        Me.Pic_控え直杭1.TabStop = False
        '
        'Pic_係船岸土留め
        '
        Me.Pic_係船岸土留め.BackColor = System.Drawing.Color.White
        Me.Pic_係船岸土留め.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_係船岸土留め.Image = CType(resources.GetObject("Pic_係船岸土留め.Image"), System.Drawing.Image)
        Me.Pic_係船岸土留め.Location = New System.Drawing.Point(6, 240)
        Me.Pic_係船岸土留め.Name = "Pic_係船岸土留め"
        Me.Pic_係船岸土留め.Size = New System.Drawing.Size(342, 264)
        Me.Pic_係船岸土留め.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_係船岸土留め.TabIndex = 85
        Me.Pic_係船岸土留め.TabStop = False
        '
        'Pic_係船岸1
        '
        Me.Pic_係船岸1.BackColor = System.Drawing.Color.White
        Me.Pic_係船岸1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_係船岸1.Image = CType(resources.GetObject("Pic_係船岸1.Image"), System.Drawing.Image)
        Me.Pic_係船岸1.Location = New System.Drawing.Point(6, 240)
        Me.Pic_係船岸1.Name = "Pic_係船岸1"
        Me.Pic_係船岸1.Size = New System.Drawing.Size(342, 264)
        Me.Pic_係船岸1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_係船岸1.TabIndex = 82
        Me.Pic_係船岸1.TabStop = False
        '
        'Pic_防波堤マット有
        '
        Me.Pic_防波堤マット有.BackColor = System.Drawing.Color.White
        Me.Pic_防波堤マット有.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_防波堤マット有.Image = CType(resources.GetObject("Pic_防波堤マット有.Image"), System.Drawing.Image)
        Me.Pic_防波堤マット有.Location = New System.Drawing.Point(6, 240)
        Me.Pic_防波堤マット有.Name = "Pic_防波堤マット有"
        Me.Pic_防波堤マット有.Size = New System.Drawing.Size(342, 264)
        Me.Pic_防波堤マット有.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_防波堤マット有.TabIndex = 79
        Me.Pic_防波堤マット有.TabStop = False
        '
        'Pic_セル式1
        '
        Me.Pic_セル式1.BackColor = System.Drawing.Color.Black
        Me.Pic_セル式1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_セル式1.Image = CType(resources.GetObject("Pic_セル式1.Image"), System.Drawing.Image)
        Me.Pic_セル式1.Location = New System.Drawing.Point(6, 240)
        Me.Pic_セル式1.Name = "Pic_セル式1"
        Me.Pic_セル式1.Size = New System.Drawing.Size(342, 264)
        Me.Pic_セル式1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_セル式1.TabIndex = 67
        Me.Pic_セル式1.TabStop = False
        '
        'Pic_防波堤マット無
        '
        Me.Pic_防波堤マット無.BackColor = System.Drawing.Color.White
        Me.Pic_防波堤マット無.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_防波堤マット無.Image = CType(resources.GetObject("Pic_防波堤マット無.Image"), System.Drawing.Image)
        Me.Pic_防波堤マット無.Location = New System.Drawing.Point(6, 240)
        Me.Pic_防波堤マット無.Name = "Pic_防波堤マット無"
        Me.Pic_防波堤マット無.Size = New System.Drawing.Size(342, 264)
        Me.Pic_防波堤マット無.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_防波堤マット無.TabIndex = 80
        Me.Pic_防波堤マット無.TabStop = False
        '
        'Pic_漁港係船岸
        '
        Me.Pic_漁港係船岸.BackColor = System.Drawing.Color.White
        Me.Pic_漁港係船岸.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_漁港係船岸.Image = CType(resources.GetObject("Pic_漁港係船岸.Image"), System.Drawing.Image)
        Me.Pic_漁港係船岸.Location = New System.Drawing.Point(6, 240)
        Me.Pic_漁港係船岸.Name = "Pic_漁港係船岸"
        Me.Pic_漁港係船岸.Size = New System.Drawing.Size(342, 264)
        Me.Pic_漁港係船岸.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_漁港係船岸.TabIndex = 99
        Me.Pic_漁港係船岸.TabStop = False
        '
        'Pic_漁港
        '
        Me.Pic_漁港.BackColor = System.Drawing.Color.White
        Me.Pic_漁港.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_漁港.Image = CType(resources.GetObject("Pic_漁港.Image"), System.Drawing.Image)
        Me.Pic_漁港.Location = New System.Drawing.Point(6, 240)
        Me.Pic_漁港.Name = "Pic_漁港"
        Me.Pic_漁港.Size = New System.Drawing.Size(342, 264)
        Me.Pic_漁港.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_漁港.TabIndex = 98
        Me.Pic_漁港.TabStop = False
        '
        'Pic_二重矢板1
        '
        Me.Pic_二重矢板1.BackColor = System.Drawing.Color.White
        Me.Pic_二重矢板1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_二重矢板1.Image = CType(resources.GetObject("Pic_二重矢板1.Image"), System.Drawing.Image)
        Me.Pic_二重矢板1.Location = New System.Drawing.Point(6, 240)
        Me.Pic_二重矢板1.Name = "Pic_二重矢板1"
        Me.Pic_二重矢板1.Size = New System.Drawing.Size(342, 264)
        Me.Pic_二重矢板1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_二重矢板1.TabIndex = 95
        Me.Pic_二重矢板1.TabStop = False
        '
        'Pic_自立矢板1
        '
        Me.Pic_自立矢板1.BackColor = System.Drawing.Color.White
        Me.Pic_自立矢板1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_自立矢板1.Image = CType(resources.GetObject("Pic_自立矢板1.Image"), System.Drawing.Image)
        Me.Pic_自立矢板1.Location = New System.Drawing.Point(6, 240)
        Me.Pic_自立矢板1.Name = "Pic_自立矢板1"
        Me.Pic_自立矢板1.Size = New System.Drawing.Size(342, 264)
        Me.Pic_自立矢板1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_自立矢板1.TabIndex = 92
        Me.Pic_自立矢板1.TabStop = False
        '
        'Gpb_漁港
        '
        Me.Gpb_漁港.Controls.Add(Me.Opt_0112)
        Me.Gpb_漁港.Controls.Add(Me.Opt_0111)
        Me.Gpb_漁港.Controls.Add(Me.Opt_0110)
        Me.Gpb_漁港.Location = New System.Drawing.Point(6, 12)
        Me.Gpb_漁港.Name = "Gpb_漁港"
        Me.Gpb_漁港.Size = New System.Drawing.Size(252, 186)
        Me.Gpb_漁港.TabIndex = 65
        Me.Gpb_漁港.TabStop = False
        Me.Gpb_漁港.Text = "構造物種別"
        '
        'Opt_0112
        '
        Me.Opt_0112.AutoSize = True
        Me.Opt_0112.Location = New System.Drawing.Point(18, 72)
        Me.Opt_0112.Name = "Opt_0112"
        Me.Opt_0112.Size = New System.Drawing.Size(188, 19)
        Me.Opt_0112.TabIndex = 2
        Me.Opt_0112.TabStop = True
        Me.Opt_0112.Text = "矢板式係船岸（控え直杭）"
        Me.Opt_0112.UseVisualStyleBackColor = True
        '
        'Opt_0111
        '
        Me.Opt_0111.AutoSize = True
        Me.Opt_0111.Location = New System.Drawing.Point(18, 48)
        Me.Opt_0111.Name = "Opt_0111"
        Me.Opt_0111.Size = New System.Drawing.Size(115, 19)
        Me.Opt_0111.TabIndex = 1
        Me.Opt_0111.TabStop = True
        Me.Opt_0111.Text = "重力式係船岸"
        Me.Opt_0111.UseVisualStyleBackColor = True
        '
        'Opt_0110
        '
        Me.Opt_0110.AutoSize = True
        Me.Opt_0110.Location = New System.Drawing.Point(18, 24)
        Me.Opt_0110.Name = "Opt_0110"
        Me.Opt_0110.Size = New System.Drawing.Size(100, 19)
        Me.Opt_0110.TabIndex = 0
        Me.Opt_0110.TabStop = True
        Me.Opt_0110.Text = "一般構造物"
        Me.Opt_0110.UseVisualStyleBackColor = True
        '
        'Gpb_港湾
        '
        Me.Gpb_港湾.Controls.Add(Me.Cmb_0100)
        Me.Gpb_港湾.Location = New System.Drawing.Point(6, 12)
        Me.Gpb_港湾.Name = "Gpb_港湾"
        Me.Gpb_港湾.Size = New System.Drawing.Size(252, 186)
        Me.Gpb_港湾.TabIndex = 63
        Me.Gpb_港湾.TabStop = False
        Me.Gpb_港湾.Text = "構造物種別"
        '
        'Cmb_0100
        '
        Me.Cmb_0100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_0100.FormattingEnabled = True
        Me.Cmb_0100.Items.AddRange(New Object() {"重力式防波堤", "重力式係船岸", "重力式係船岸（桟橋土留）", "矢板式係船岸（控え直杭）", "矢板式係船岸（控え組杭）", "自立矢板式係船岸（C型地盤）", "自立矢板式係船岸（S型地盤）", "深層混合処理（CDM工法）", "横桟橋", "胸壁防潮堤", "二重矢板式係船岸", "根入れを有するセル式係船岸"})
        Me.Cmb_0100.Location = New System.Drawing.Point(18, 18)
        Me.Cmb_0100.Name = "Cmb_0100"
        Me.Cmb_0100.Size = New System.Drawing.Size(216, 23)
        Me.Cmb_0100.TabIndex = 0
        '
        'Gpb_横桟橋
        '
        Me.Gpb_横桟橋.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_横桟橋.Controls.Add(Me.CheckBox2)
        Me.Gpb_横桟橋.Controls.Add(Me.Label31)
        Me.Gpb_横桟橋.Controls.Add(Me.Txt_0138)
        Me.Gpb_横桟橋.Controls.Add(Me.Txt_0137)
        Me.Gpb_横桟橋.Controls.Add(Me.Txt_0135)
        Me.Gpb_横桟橋.Controls.Add(Me.Label84)
        Me.Gpb_横桟橋.Controls.Add(Me.Txt_0134)
        Me.Gpb_横桟橋.Controls.Add(Me.Txt_0133)
        Me.Gpb_横桟橋.Controls.Add(Me.Label79)
        Me.Gpb_横桟橋.Controls.Add(Me.Label80)
        Me.Gpb_横桟橋.Controls.Add(Me.Label81)
        Me.Gpb_横桟橋.Controls.Add(Me.Label82)
        Me.Gpb_横桟橋.Controls.Add(Me.Label83)
        Me.Gpb_横桟橋.Controls.Add(Me.Txt_0132)
        Me.Gpb_横桟橋.Controls.Add(Me.Txt_0131)
        Me.Gpb_横桟橋.Location = New System.Drawing.Point(270, 12)
        Me.Gpb_横桟橋.Name = "Gpb_横桟橋"
        Me.Gpb_横桟橋.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_横桟橋.TabIndex = 76
        Me.Gpb_横桟橋.TabStop = False
        Me.Gpb_横桟橋.Text = "構造物種別による条件"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(24, 138)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(270, 19)
        Me.CheckBox2.TabIndex = 105
        Me.CheckBox2.Text = "構造物の固有周期（s）に範囲を持たせる"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Enabled = False
        Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(162, 159)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 15)
        Me.Label31.TabIndex = 105
        Me.Label31.Text = "0.000 ～"
        '
        'Txt_0138
        '
        Me.Txt_0138.Enabled = False
        Me.Txt_0138.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0138.Location = New System.Drawing.Point(240, 156)
        Me.Txt_0138.Name = "Txt_0138"
        Me.Txt_0138.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0138.TabIndex = 103
        '
        'Txt_0137
        '
        Me.Txt_0137.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0137.Location = New System.Drawing.Point(240, 36)
        Me.Txt_0137.Name = "Txt_0137"
        Me.Txt_0137.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0137.TabIndex = 40
        '
        'Txt_0135
        '
        Me.Txt_0135.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0135.Location = New System.Drawing.Point(240, 36)
        Me.Txt_0135.Name = "Txt_0135"
        Me.Txt_0135.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0135.TabIndex = 39
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(18, 42)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label84.Size = New System.Drawing.Size(153, 15)
        Me.Label84.TabIndex = 38
        Me.Label84.Text = "応答スペクトル減衰定数"
        '
        'Txt_0134
        '
        Me.Txt_0134.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0134.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0134.Name = "Txt_0134"
        Me.Txt_0134.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0134.TabIndex = 27
        Me.Txt_0134.Visible = False
        '
        'Txt_0133
        '
        Me.Txt_0133.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0133.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0133.Name = "Txt_0133"
        Me.Txt_0133.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0133.TabIndex = 26
        Me.Txt_0133.Visible = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(18, 138)
        Me.Label79.Name = "Label79"
        Me.Label79.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label79.Size = New System.Drawing.Size(120, 15)
        Me.Label79.TabIndex = 25
        Me.Label79.Text = "最大固有周期（s）"
        Me.Label79.Visible = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(18, 114)
        Me.Label80.Name = "Label80"
        Me.Label80.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label80.Size = New System.Drawing.Size(120, 15)
        Me.Label80.TabIndex = 24
        Me.Label80.Text = "最小固有周期（s）"
        Me.Label80.Visible = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(18, 90)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(187, 15)
        Me.Label81.TabIndex = 23
        Me.Label81.Text = "固有周期の分割数（≦1024）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label81.Visible = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(18, 66)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label82.Size = New System.Drawing.Size(165, 15)
        Me.Label82.TabIndex = 22
        Me.Label82.Text = "応答スペクトルの描画条件"
        Me.Label82.Visible = False
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(18, 18)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label83.Size = New System.Drawing.Size(147, 15)
        Me.Label83.TabIndex = 21
        Me.Label83.Text = "構造物の固有周期（s）"
        '
    End Sub

End Class
