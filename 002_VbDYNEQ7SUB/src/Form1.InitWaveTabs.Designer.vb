Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Txt_0301.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0301.Location = New System.Drawing.Point(276, 12)
        Me.Txt_0301.Name = "Txt_0301"
        Me.Txt_0301.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0301.TabIndex = 5
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Info
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label113)
        Me.Panel6.Controls.Add(Me.Label114)
        Me.Panel6.Controls.Add(Me.Label115)
        Me.Panel6.Location = New System.Drawing.Point(12, 48)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(366, 66)
        Me.Panel6.TabIndex = 44
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.ForeColor = System.Drawing.Color.Red
        Me.Label113.Location = New System.Drawing.Point(6, 42)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(297, 15)
        Me.Label113.TabIndex = 34
        Me.Label113.Text = "※地盤条件で指定した上載荷重は考慮しません"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.ForeColor = System.Drawing.Color.Red
        Me.Label114.Location = New System.Drawing.Point(6, 24)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(322, 15)
        Me.Label114.TabIndex = 33
        Me.Label114.Text = "します。切り土処理などで失った荷重が指定できます。"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.ForeColor = System.Drawing.Color.Red
        Me.Label115.Location = New System.Drawing.Point(6, 6)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(351, 15)
        Me.Label115.TabIndex = 32
        Me.Label115.Text = "有効上載圧は指定した地表面位置とN値の深度から計算"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(522, 19)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(107, 15)
        Me.Label132.TabIndex = 21
        Me.Label132.Text = "等価N値算定式"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Location = New System.Drawing.Point(528, 360)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(390, 156)
        Me.Panel9.TabIndex = 49
        '
        'Pic_0302
        '
        Me.Pic_0302.Image = Global.Vb_DYNEQ7_SUB.My.Resources.Resources.等価N値
        Me.Pic_0302.Location = New System.Drawing.Point(529, 37)
        Me.Pic_0302.Name = "Pic_0302"
        Me.Pic_0302.Size = New System.Drawing.Size(340, 119)
        Me.Pic_0302.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_0302.TabIndex = 45
        Me.Pic_0302.TabStop = False
        '
        'Pic_0303
        '
        Me.Pic_0303.Image = CType(resources.GetObject("Pic_0303.Image"), System.Drawing.Image)
        Me.Pic_0303.Location = New System.Drawing.Point(529, 37)
        Me.Pic_0303.Name = "Pic_0303"
        Me.Pic_0303.Size = New System.Drawing.Size(340, 119)
        Me.Pic_0303.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_0303.TabIndex = 50
        Me.Pic_0303.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Chk_0300)
        Me.Panel5.Location = New System.Drawing.Point(528, 36)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(390, 156)
        Me.Panel5.TabIndex = 46
        '
        'Chk_0300
        '
        Me.Chk_0300.AutoSize = True
        Me.Chk_0300.Location = New System.Drawing.Point(12, 126)
        Me.Chk_0300.Name = "Chk_0300"
        Me.Chk_0300.Size = New System.Drawing.Size(321, 19)
        Me.Chk_0300.TabIndex = 0
        Me.Chk_0300.Text = "等価N値を求める算定式の適用範囲を有効とする"
        Me.Chk_0300.UseVisualStyleBackColor = True
        '
        'Tab_04
        '
        Me.Tab_04.Controls.Add(Me.TabPage7)
        Me.Tab_04.Controls.Add(Me.TabPage8)
        Me.Tab_04.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_04.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_04.Location = New System.Drawing.Point(698, 114)
        Me.Tab_04.Name = "Tab_04"
        Me.Tab_04.SelectedIndex = 0
        Me.Tab_04.Size = New System.Drawing.Size(936, 582)
        Me.Tab_04.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_04.TabIndex = 19
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Transparent
        Me.TabPage7.Controls.Add(Me.Pic_入力地震波)
        Me.TabPage7.Controls.Add(Me.lbl_title)
        Me.TabPage7.Controls.Add(Me.Pic_入力地震波軸値)
        Me.TabPage7.Controls.Add(Me.Gpb_0402)
        Me.TabPage7.Controls.Add(Me.Gpb_0401)
        Me.TabPage7.Controls.Add(Me.Gpb_0400)
        Me.TabPage7.Location = New System.Drawing.Point(4, 28)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(928, 550)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "入力地震波"
        '
        'Pic_入力地震波
        '
        Me.Pic_入力地震波.Location = New System.Drawing.Point(66, 180)
        Me.Pic_入力地震波.Name = "Pic_入力地震波"
        Me.Pic_入力地震波.Size = New System.Drawing.Size(828, 318)
        Me.Pic_入力地震波.TabIndex = 49
        Me.Pic_入力地震波.TabStop = False
        '
        'lbl_title
        '
        Me.lbl_title.AutoSize = True
        Me.lbl_title.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_title.Location = New System.Drawing.Point(396, 156)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(94, 15)
        Me.lbl_title.TabIndex = 48
        Me.lbl_title.Text = "波形ファイル名"
        '
        'Pic_入力地震波軸値
        '
        Me.Pic_入力地震波軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_入力地震波軸値.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_入力地震波軸値.Location = New System.Drawing.Point(12, 144)
        Me.Pic_入力地震波軸値.Name = "Pic_入力地震波軸値"
        Me.Pic_入力地震波軸値.Size = New System.Drawing.Size(906, 396)
        Me.Pic_入力地震波軸値.TabIndex = 47
        Me.Pic_入力地震波軸値.TabStop = False
        '
        'Gpb_0402
        '
        Me.Gpb_0402.Controls.Add(Me.Panel12)
        Me.Gpb_0402.Controls.Add(Me.Btn_0401)
        Me.Gpb_0402.Controls.Add(Me.Btn_0400)
        Me.Gpb_0402.Location = New System.Drawing.Point(492, 12)
        Me.Gpb_0402.Name = "Gpb_0402"
        Me.Gpb_0402.Size = New System.Drawing.Size(426, 120)
        Me.Gpb_0402.TabIndex = 46
        Me.Gpb_0402.TabStop = False
        Me.Gpb_0402.Text = "入力地震波の読込み"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.Info
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label112)
        Me.Panel12.Controls.Add(Me.Label109)
        Me.Panel12.Controls.Add(Me.Label110)
        Me.Panel12.Controls.Add(Me.Label101)
        Me.Panel12.Controls.Add(Me.Label111)
        Me.Panel12.Location = New System.Drawing.Point(156, 18)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(258, 90)
        Me.Panel12.TabIndex = 43
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.Red
        Me.Label112.Location = New System.Drawing.Point(11, 71)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(211, 12)
        Me.Label112.TabIndex = 36
        Me.Label112.Text = "※データ区切りはカンマ、スペース、改行など"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.ForeColor = System.Drawing.Color.Red
        Me.Label109.Location = New System.Drawing.Point(6, 6)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(212, 15)
        Me.Label109.TabIndex = 32
        Me.Label109.Text = "簡易フォーマットの書式は以下の順"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.Red
        Me.Label110.Location = New System.Drawing.Point(11, 41)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(83, 12)
        Me.Label110.TabIndex = 34
        Me.Label110.Text = "・時間間隔（秒）"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Red
        Me.Label101.Location = New System.Drawing.Point(11, 29)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(111, 12)
        Me.Label101.TabIndex = 33
        Me.Label101.Text = "・加速度波形データ数"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.Red
        Me.Label111.Location = New System.Drawing.Point(11, 53)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(179, 12)
        Me.Label111.TabIndex = 35
        Me.Label111.Text = "・加速度波形（gal）　データ数繰返し"
        '
        'Btn_0401
        '
        Me.Btn_0401.Location = New System.Drawing.Point(12, 66)
        Me.Btn_0401.Name = "Btn_0401"
        Me.Btn_0401.Size = New System.Drawing.Size(132, 42)
        Me.Btn_0401.TabIndex = 1
        Me.Btn_0401.Text = "港湾施設研究室" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フォーマット"
        Me.Btn_0401.UseVisualStyleBackColor = True
        '
        'Btn_0400
        '
        Me.Btn_0400.Location = New System.Drawing.Point(12, 18)
        Me.Btn_0400.Name = "Btn_0400"
        Me.Btn_0400.Size = New System.Drawing.Size(132, 42)
        Me.Btn_0400.TabIndex = 0
        Me.Btn_0400.Text = "簡易フォーマット"
        Me.Btn_0400.UseVisualStyleBackColor = True
        '
        'Gpb_0401
        '
        Me.Gpb_0401.Controls.Add(Me.Chk_0400)
        Me.Gpb_0401.Controls.Add(Me.Panel10)
        Me.Gpb_0401.Controls.Add(Me.Txt_0400)
        Me.Gpb_0401.Location = New System.Drawing.Point(204, 12)
        Me.Gpb_0401.Name = "Gpb_0401"
        Me.Gpb_0401.Size = New System.Drawing.Size(276, 120)
        Me.Gpb_0401.TabIndex = 45
        Me.Gpb_0401.TabStop = False
        Me.Gpb_0401.Text = "波形の最大値設定"
        '
        'Chk_0400
        '
        Me.Chk_0400.AutoSize = True
        Me.Chk_0400.Location = New System.Drawing.Point(12, 24)
        Me.Chk_0400.Name = "Chk_0400"
        Me.Chk_0400.Size = New System.Drawing.Size(168, 19)
        Me.Chk_0400.TabIndex = 0
        Me.Chk_0400.Text = "変換する　最大値（gal）"
        Me.Chk_0400.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.SystemColors.Info
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label99)
        Me.Panel10.Controls.Add(Me.Label100)
        Me.Panel10.Location = New System.Drawing.Point(12, 54)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(252, 48)
        Me.Panel10.TabIndex = 43
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.ForeColor = System.Drawing.Color.Red
        Me.Label99.Location = New System.Drawing.Point(6, 24)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(145, 15)
        Me.Label99.TabIndex = 33
        Me.Label99.Text = "します（絶対値で設定）"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.ForeColor = System.Drawing.Color.Red
        Me.Label100.Location = New System.Drawing.Point(6, 6)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(236, 15)
        Me.Label100.TabIndex = 32
        Me.Label100.Text = "設定した値を最大値とする波形に変換"
        '
        'Txt_0400
        '
        Me.Txt_0400.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0400.Location = New System.Drawing.Point(181, 19)
        Me.Txt_0400.Name = "Txt_0400"
        Me.Txt_0400.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0400.TabIndex = 9
        '
        'Gpb_0400
        '
        Me.Gpb_0400.Controls.Add(Me.Opb_0403)
        Me.Gpb_0400.Controls.Add(Me.Opb_0402)
        Me.Gpb_0400.Controls.Add(Me.Opb_0401)
        Me.Gpb_0400.Controls.Add(Me.Opb_0400)
        Me.Gpb_0400.Location = New System.Drawing.Point(12, 12)
        Me.Gpb_0400.Name = "Gpb_0400"
        Me.Gpb_0400.Size = New System.Drawing.Size(180, 120)
        Me.Gpb_0400.TabIndex = 44
        Me.Gpb_0400.TabStop = False
        Me.Gpb_0400.Text = "入力波のタイプ"
        '
        'Opb_0403
        '
        Me.Opb_0403.AutoSize = True
        Me.Opb_0403.Location = New System.Drawing.Point(18, 90)
        Me.Opb_0403.Name = "Opb_0403"
        Me.Opb_0403.Size = New System.Drawing.Size(94, 19)
        Me.Opb_0403.TabIndex = 3
        Me.Opb_0403.TabStop = True
        Me.Opb_0403.Text = "下降波（F）"
        Me.Opb_0403.UseVisualStyleBackColor = True
        '
        'Opb_0402
        '
        Me.Opb_0402.AutoSize = True
        Me.Opb_0402.Location = New System.Drawing.Point(18, 66)
        Me.Opb_0402.Name = "Opb_0402"
        Me.Opb_0402.Size = New System.Drawing.Size(132, 19)
        Me.Opb_0402.TabIndex = 2
        Me.Opb_0402.TabStop = True
        Me.Opb_0402.Text = "開放基盤波（2E）"
        Me.Opb_0402.UseVisualStyleBackColor = True
        '
        'Opb_0401
        '
        Me.Opb_0401.AutoSize = True
        Me.Opb_0401.Location = New System.Drawing.Point(18, 42)
        Me.Opb_0401.Name = "Opb_0401"
        Me.Opb_0401.Size = New System.Drawing.Size(110, 19)
        Me.Opb_0401.TabIndex = 1
        Me.Opb_0401.TabStop = True
        Me.Opb_0401.Text = "観測波（E+F）"
        Me.Opb_0401.UseVisualStyleBackColor = True
        '
        'Opb_0400
        '
        Me.Opb_0400.AutoSize = True
        Me.Opb_0400.Location = New System.Drawing.Point(18, 18)
        Me.Opb_0400.Name = "Opb_0400"
        Me.Opb_0400.Size = New System.Drawing.Size(94, 19)
        Me.Opb_0400.TabIndex = 0
        Me.Opb_0400.TabStop = True
        Me.Opb_0400.Text = "上昇波（E）"
        Me.Opb_0400.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.Transparent
        Me.TabPage8.Controls.Add(Me.Gpb_0403)
        Me.TabPage8.Controls.Add(Me.Btn_0402)
        Me.TabPage8.Controls.Add(Me.PrgBar_01)
        Me.TabPage8.Controls.Add(Me.Pic_入力応答スペクトル軸名称)
        Me.TabPage8.Controls.Add(Me.Pic_入力応答スペクトル)
        Me.TabPage8.Controls.Add(Me.Pic_入力応答スペクトル軸値)
        Me.TabPage8.Controls.Add(Me.AeC_GRID9)
        Me.TabPage8.Location = New System.Drawing.Point(4, 28)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(928, 550)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "加速度応答スペクトル"
        '
        'Gpb_0403
        '
        Me.Gpb_0403.Controls.Add(Me.Label15)
        Me.Gpb_0403.Controls.Add(Me.Txt_0402)
        Me.Gpb_0403.Controls.Add(Me.Lbl_0400)
        Me.Gpb_0403.Controls.Add(Me.Txt_0401)
        Me.Gpb_0403.Location = New System.Drawing.Point(72, 12)
        Me.Gpb_0403.Name = "Gpb_0403"
        Me.Gpb_0403.Size = New System.Drawing.Size(380, 78)
        Me.Gpb_0403.TabIndex = 12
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
        'Btn_0402
        '
        Me.Btn_0402.Location = New System.Drawing.Point(708, 498)
        Me.Btn_0402.Name = "Btn_0402"
        Me.Btn_0402.Size = New System.Drawing.Size(198, 36)
        Me.Btn_0402.TabIndex = 1
        Me.Btn_0402.Text = "加速度応答スペクトルの計算"
        Me.Btn_0402.UseVisualStyleBackColor = True
        Me.Btn_0402.Visible = False
        '
        'PrgBar_01
        '
        Me.PrgBar_01.Location = New System.Drawing.Point(666, 498)
        Me.PrgBar_01.Name = "PrgBar_01"
        Me.PrgBar_01.Size = New System.Drawing.Size(198, 36)
        Me.PrgBar_01.Step = 1
        Me.PrgBar_01.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PrgBar_01.TabIndex = 0
        Me.PrgBar_01.Visible = False
        '
        'Pic_入力応答スペクトル軸名称
        '
        Me.Pic_入力応答スペクトル軸名称.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_入力応答スペクトル軸名称.Image = CType(resources.GetObject("Pic_入力応答スペクトル軸名称.Image"), System.Drawing.Image)
        Me.Pic_入力応答スペクトル軸名称.Location = New System.Drawing.Point(18, 234)
        Me.Pic_入力応答スペクトル軸名称.Name = "Pic_入力応答スペクトル軸名称"
        Me.Pic_入力応答スペクトル軸名称.Size = New System.Drawing.Size(24, 168)
        Me.Pic_入力応答スペクトル軸名称.TabIndex = 4
        Me.Pic_入力応答スペクトル軸名称.TabStop = False
        '
        'Pic_入力応答スペクトル
        '
        Me.Pic_入力応答スペクトル.BackColor = System.Drawing.Color.White
        Me.Pic_入力応答スペクトル.Location = New System.Drawing.Point(72, 120)
        Me.Pic_入力応答スペクトル.Name = "Pic_入力応答スペクトル"
        Me.Pic_入力応答スペクトル.Size = New System.Drawing.Size(380, 378)
        Me.Pic_入力応答スペクトル.TabIndex = 2
        Me.Pic_入力応答スペクトル.TabStop = False
        '
        'Pic_入力応答スペクトル軸値
        '
        Me.Pic_入力応答スペクトル軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_入力応答スペクトル軸値.Location = New System.Drawing.Point(12, 108)
        Me.Pic_入力応答スペクトル軸値.Name = "Pic_入力応答スペクトル軸値"
        Me.Pic_入力応答スペクトル軸値.Size = New System.Drawing.Size(460, 426)
        Me.Pic_入力応答スペクトル軸値.TabIndex = 3
        Me.Pic_入力応答スペクトル軸値.TabStop = False
        '
        'Tab_07
        '
        Me.Tab_07.Controls.Add(Me.TabPage13)
        Me.Tab_07.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_07.ItemSize = New System.Drawing.Size(390, 21)
        Me.Tab_07.Location = New System.Drawing.Point(22, 634)
        Me.Tab_07.Name = "Tab_07"
        Me.Tab_07.SelectedIndex = 0
        Me.Tab_07.Size = New System.Drawing.Size(390, 174)
        Me.Tab_07.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_07.TabIndex = 24
        Me.Tab_07.Visible = False
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage13.Controls.Add(Me.Lbl_0701)
        Me.TabPage13.Controls.Add(Me.PrgBar_04)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(382, 145)
        Me.TabPage13.TabIndex = 0
        Me.TabPage13.Text = "処理状況"
        '
        'Lbl_0701
        '
        Me.Lbl_0701.Location = New System.Drawing.Point(36, 36)
        Me.Lbl_0701.Name = "Lbl_0701"
        Me.Lbl_0701.Size = New System.Drawing.Size(312, 30)
        Me.Lbl_0701.TabIndex = 1
        Me.Lbl_0701.Text = "Label28"
        Me.Lbl_0701.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrgBar_04
        '
        Me.PrgBar_04.Location = New System.Drawing.Point(36, 78)
        Me.PrgBar_04.Name = "PrgBar_04"
        Me.PrgBar_04.Size = New System.Drawing.Size(312, 36)
        Me.PrgBar_04.TabIndex = 0
        '
        'Tab_05
        '
        Me.Tab_05.Controls.Add(Me.TabPage9)
        Me.Tab_05.Controls.Add(Me.TabPage10)
        Me.Tab_05.Controls.Add(Me.TabPage11)
        Me.Tab_05.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_05.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_05.Location = New System.Drawing.Point(40, 124)
        Me.Tab_05.Name = "Tab_05"
        Me.Tab_05.SelectedIndex = 0
        Me.Tab_05.Size = New System.Drawing.Size(936, 582)
        Me.Tab_05.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_05.TabIndex = 20
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.Transparent
        Me.TabPage9.Controls.Add(Me.Pic_出力地震波)
        Me.TabPage9.Controls.Add(Me.Pic_出力地震波軸値)
        Me.TabPage9.Controls.Add(Me.Gpb_0504)
        Me.TabPage9.Controls.Add(Me.Gpb_0503)
        Me.TabPage9.Controls.Add(Me.Gpb_0501)
        Me.TabPage9.Controls.Add(Me.Gpb_0500)
        Me.TabPage9.Location = New System.Drawing.Point(4, 28)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(928, 550)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "加速度時刻歴"
        '
        'Pic_出力地震波
        '
        Me.Pic_出力地震波.Location = New System.Drawing.Point(66, 180)
        Me.Pic_出力地震波.Name = "Pic_出力地震波"
        Me.Pic_出力地震波.Size = New System.Drawing.Size(828, 318)
        Me.Pic_出力地震波.TabIndex = 51
        Me.Pic_出力地震波.TabStop = False
        '
        'Pic_出力地震波軸値
        '
        Me.Pic_出力地震波軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_出力地震波軸値.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_出力地震波軸値.Location = New System.Drawing.Point(12, 144)
        Me.Pic_出力地震波軸値.Name = "Pic_出力地震波軸値"
        Me.Pic_出力地震波軸値.Size = New System.Drawing.Size(906, 396)
        Me.Pic_出力地震波軸値.TabIndex = 50
        Me.Pic_出力地震波軸値.TabStop = False
        '
        'Gpb_0504
        '
        Me.Gpb_0504.Controls.Add(Me.Btn_0502)
        Me.Gpb_0504.Location = New System.Drawing.Point(762, 12)
        Me.Gpb_0504.Name = "Gpb_0504"
        Me.Gpb_0504.Size = New System.Drawing.Size(156, 120)
        Me.Gpb_0504.TabIndex = 47
        Me.Gpb_0504.TabStop = False
        Me.Gpb_0504.Text = "波形出力"
        '
        'Btn_0502
        '
        Me.Btn_0502.Location = New System.Drawing.Point(12, 18)
        Me.Btn_0502.Name = "Btn_0502"
        Me.Btn_0502.Size = New System.Drawing.Size(132, 42)
        Me.Btn_0502.TabIndex = 0
        Me.Btn_0502.Text = "名前を付けて保存"
        Me.Btn_0502.UseVisualStyleBackColor = True
        '
        'Gpb_0503
        '
        Me.Gpb_0503.Controls.Add(Me.Btn_0501)
        Me.Gpb_0503.Controls.Add(Me.Btn_0500)
        Me.Gpb_0503.Location = New System.Drawing.Point(594, 12)
        Me.Gpb_0503.Name = "Gpb_0503"
        Me.Gpb_0503.Size = New System.Drawing.Size(156, 120)
        Me.Gpb_0503.TabIndex = 46
        Me.Gpb_0503.TabStop = False
        Me.Gpb_0503.Text = "波形読込"
        '
        'Btn_0501
        '
        Me.Btn_0501.Location = New System.Drawing.Point(12, 66)
        Me.Btn_0501.Name = "Btn_0501"
        Me.Btn_0501.Size = New System.Drawing.Size(132, 42)
        Me.Btn_0501.TabIndex = 1
        Me.Btn_0501.Text = "FLIPフォーマット"
        Me.Btn_0501.UseVisualStyleBackColor = True
        '
        'Btn_0500
        '
        Me.Btn_0500.Location = New System.Drawing.Point(12, 18)
        Me.Btn_0500.Name = "Btn_0500"
        Me.Btn_0500.Size = New System.Drawing.Size(132, 42)
        Me.Btn_0500.TabIndex = 0
        Me.Btn_0500.Text = "簡易フォーマット"
        Me.Btn_0500.UseVisualStyleBackColor = True
        '
        'Gpb_0501
        '
        Me.Gpb_0501.Controls.Add(Me.Chk_0500)
        Me.Gpb_0501.Controls.Add(Me.Txt_0503)
        Me.Gpb_0501.Location = New System.Drawing.Point(306, 12)
        Me.Gpb_0501.Name = "Gpb_0501"
        Me.Gpb_0501.Size = New System.Drawing.Size(276, 120)
        Me.Gpb_0501.TabIndex = 45
        Me.Gpb_0501.TabStop = False
        Me.Gpb_0501.Text = "加速度軸の最大値設定"
        '
        'Chk_0500
        '
        Me.Chk_0500.AutoSize = True
        Me.Chk_0500.Location = New System.Drawing.Point(12, 24)
        Me.Chk_0500.Name = "Chk_0500"
        Me.Chk_0500.Size = New System.Drawing.Size(168, 19)
        Me.Chk_0500.TabIndex = 0
        Me.Chk_0500.Text = "適用する　最大値（gal）"
        Me.Chk_0500.UseVisualStyleBackColor = True
        '
        'Txt_0503
        '
        Me.Txt_0503.Enabled = False
        Me.Txt_0503.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0503.Location = New System.Drawing.Point(181, 19)
        Me.Txt_0503.Name = "Txt_0503"
        Me.Txt_0503.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0503.TabIndex = 9
        '
        'Gpb_0500
        '
        Me.Gpb_0500.Controls.Add(Me.Lbl_0502)
        Me.Gpb_0500.Controls.Add(Me.Lbl_0501)
        Me.Gpb_0500.Controls.Add(Me.Txt_0502)
        Me.Gpb_0500.Controls.Add(Me.Txt_0501)
        Me.Gpb_0500.Controls.Add(Me.Lbl_0500)
        Me.Gpb_0500.Controls.Add(Me.Txt_0500)
        Me.Gpb_0500.Location = New System.Drawing.Point(12, 12)
        Me.Gpb_0500.Name = "Gpb_0500"
        Me.Gpb_0500.Size = New System.Drawing.Size(282, 120)
        Me.Gpb_0500.TabIndex = 44
        Me.Gpb_0500.TabStop = False
        Me.Gpb_0500.Text = "フィルター処理後の設計震度"
        '
        'Lbl_0502
        '
        Me.Lbl_0502.AutoSize = True
        Me.Lbl_0502.Location = New System.Drawing.Point(18, 72)
        Me.Lbl_0502.Name = "Lbl_0502"
        Me.Lbl_0502.Size = New System.Drawing.Size(148, 15)
        Me.Lbl_0502.TabIndex = 15
        Me.Lbl_0502.Text = "改良体に作用する震度"
        '
        'Lbl_0501
        '
        Me.Lbl_0501.AutoSize = True
        Me.Lbl_0501.Location = New System.Drawing.Point(18, 48)
        Me.Lbl_0501.Name = "Lbl_0501"
        Me.Lbl_0501.Size = New System.Drawing.Size(148, 15)
        Me.Lbl_0501.TabIndex = 14
        Me.Lbl_0501.Text = "本体工に作用する震度"
        '
        'Txt_0502
        '
        Me.Txt_0502.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0502.Location = New System.Drawing.Point(186, 66)
        Me.Txt_0502.Name = "Txt_0502"
        Me.Txt_0502.ReadOnly = True
        Me.Txt_0502.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0502.TabIndex = 13
        '
        'Txt_0501
        '
        Me.Txt_0501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0501.Location = New System.Drawing.Point(186, 42)
        Me.Txt_0501.Name = "Txt_0501"
        Me.Txt_0501.ReadOnly = True
        Me.Txt_0501.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0501.TabIndex = 12
        '
        'Lbl_0500
        '
        Me.Lbl_0500.AutoSize = True
        Me.Lbl_0500.Location = New System.Drawing.Point(18, 24)
        Me.Lbl_0500.Name = "Lbl_0500"
        Me.Lbl_0500.Size = New System.Drawing.Size(147, 15)
        Me.Lbl_0500.TabIndex = 11
        Me.Lbl_0500.Text = "土圧計算に用いる震度"
        '
        'Txt_0500
        '
        Me.Txt_0500.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0500.Location = New System.Drawing.Point(186, 18)
        Me.Txt_0500.Name = "Txt_0500"
        Me.Txt_0500.ReadOnly = True
        Me.Txt_0500.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0500.TabIndex = 10
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.Transparent
        Me.TabPage10.Controls.Add(Me.AeC_GRID10)
        Me.TabPage10.Controls.Add(Me.Lbl_0509)
        Me.TabPage10.Controls.Add(Me.Lbl_0508)
        Me.TabPage10.Controls.Add(Me.Lbl_0507)
        Me.TabPage10.Controls.Add(Me.Lbl_0506)
        Me.TabPage10.Controls.Add(Me.Btn_0503)
        Me.TabPage10.Controls.Add(Me.Lbl_0505)
        Me.TabPage10.Controls.Add(Me.Btn_0504)
        Me.TabPage10.Controls.Add(Me.Gpb_0502)
        Me.TabPage10.Controls.Add(Me.PrgBar_02)
        Me.TabPage10.Controls.Add(Me.Pic_出力応答スペクトル軸名称)
        Me.TabPage10.Controls.Add(Me.Pic_出力応答スペクトル)
        Me.TabPage10.Controls.Add(Me.Pic_出力応答スペクトル軸値)
        Me.TabPage10.Location = New System.Drawing.Point(4, 28)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(928, 550)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Text = "加速度応答スペクトル"
        '
        'Lbl_0509
        '
        Me.Lbl_0509.AutoSize = True
        Me.Lbl_0509.Location = New System.Drawing.Point(492, 516)
        Me.Lbl_0509.Name = "Lbl_0509"
        Me.Lbl_0509.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_0509.TabIndex = 24
        Me.Lbl_0509.Text = "最大値"
        Me.Lbl_0509.Visible = False
        '
        'Lbl_0508
        '
        Me.Lbl_0508.AutoSize = True
        Me.Lbl_0508.Location = New System.Drawing.Point(492, 498)
        Me.Lbl_0508.Name = "Lbl_0508"
        Me.Lbl_0508.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_0508.TabIndex = 23
        Me.Lbl_0508.Text = "最小値"
        Me.Lbl_0508.Visible = False
        '
        'Lbl_0507
        '
        Me.Lbl_0507.AutoSize = True
        Me.Lbl_0507.Location = New System.Drawing.Point(492, 480)
        Me.Lbl_0507.Name = "Lbl_0507"
        Me.Lbl_0507.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_0507.TabIndex = 22
        Me.Lbl_0507.Text = "分割数"
        Me.Lbl_0507.Visible = False
        '
        'Lbl_0506
        '
        Me.Lbl_0506.AutoSize = True
        Me.Lbl_0506.Location = New System.Drawing.Point(492, 462)
        Me.Lbl_0506.Name = "Lbl_0506"
        Me.Lbl_0506.Size = New System.Drawing.Size(67, 15)
        Me.Lbl_0506.TabIndex = 21
        Me.Lbl_0506.Text = "減衰定数"
        Me.Lbl_0506.Visible = False
        '
        'Btn_0503
        '
        Me.Btn_0503.Location = New System.Drawing.Point(408, 18)
        Me.Btn_0503.Name = "Btn_0503"
        Me.Btn_0503.Size = New System.Drawing.Size(198, 36)
        Me.Btn_0503.TabIndex = 14
        Me.Btn_0503.Text = "加速度応答スペクトルの計算"
        Me.Btn_0503.UseVisualStyleBackColor = True
        Me.Btn_0503.Visible = False
        '
        'Lbl_0505
        '
        Me.Lbl_0505.AutoSize = True
        Me.Lbl_0505.Location = New System.Drawing.Point(492, 444)
        Me.Lbl_0505.Name = "Lbl_0505"
        Me.Lbl_0505.Size = New System.Drawing.Size(67, 15)
        Me.Lbl_0505.TabIndex = 20
        Me.Lbl_0505.Text = "固有周期"
        Me.Lbl_0505.Visible = False
        '
        'Btn_0504
        '
        Me.Btn_0504.Location = New System.Drawing.Point(510, 30)
        Me.Btn_0504.Name = "Btn_0504"
        Me.Btn_0504.Size = New System.Drawing.Size(198, 48)
        Me.Btn_0504.TabIndex = 19
        Me.Btn_0504.Text = "横桟橋の震度算出に使用する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "応答スペクトル図を表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Btn_0504.UseVisualStyleBackColor = True
        '
        'Gpb_0502
        '
        Me.Gpb_0502.Controls.Add(Me.Lbl_0503)
        Me.Gpb_0502.Controls.Add(Me.Txt_0505)
        Me.Gpb_0502.Controls.Add(Me.Lbl_0504)
        Me.Gpb_0502.Controls.Add(Me.Txt_0504)
        Me.Gpb_0502.Location = New System.Drawing.Point(72, 12)
        Me.Gpb_0502.Name = "Gpb_0502"
        Me.Gpb_0502.Size = New System.Drawing.Size(380, 78)
        Me.Gpb_0502.TabIndex = 18
        Me.Gpb_0502.TabStop = False
        Me.Gpb_0502.Text = "加速度応答スペクトル図の軸最大値"
        '
        'Lbl_0503
        '
        Me.Lbl_0503.AutoSize = True
        Me.Lbl_0503.Location = New System.Drawing.Point(12, 24)
        Me.Lbl_0503.Name = "Lbl_0503"
        Me.Lbl_0503.Size = New System.Drawing.Size(171, 15)
        Me.Lbl_0503.TabIndex = 6
        Me.Lbl_0503.Text = "加速度応答スペクトル（gal）"
        '
        'Txt_0505
        '
        Me.Txt_0505.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0505.Location = New System.Drawing.Point(282, 42)
        Me.Txt_0505.Name = "Txt_0505"
        Me.Txt_0505.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0505.TabIndex = 11
        Me.Txt_0505.Text = "10"
        '
        'Lbl_0504
        '
        Me.Lbl_0504.AutoSize = True
        Me.Lbl_0504.Location = New System.Drawing.Point(12, 48)
        Me.Lbl_0504.Name = "Lbl_0504"
        Me.Lbl_0504.Size = New System.Drawing.Size(68, 15)
        Me.Lbl_0504.TabIndex = 5
        Me.Lbl_0504.Text = "周期（秒）"
        '
        'Txt_0504
        '
        Me.Txt_0504.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0504.Location = New System.Drawing.Point(282, 18)
        Me.Txt_0504.Name = "Txt_0504"
        Me.Txt_0504.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0504.TabIndex = 10
        Me.Txt_0504.Text = "1000"
        '
        'PrgBar_02
        '
        Me.PrgBar_02.Location = New System.Drawing.Point(402, 18)
        Me.PrgBar_02.Name = "PrgBar_02"
        Me.PrgBar_02.Size = New System.Drawing.Size(198, 36)
        Me.PrgBar_02.Step = 1
        Me.PrgBar_02.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PrgBar_02.TabIndex = 13
        Me.PrgBar_02.Visible = False
        '
        'Pic_出力応答スペクトル軸名称
        '
        Me.Pic_出力応答スペクトル軸名称.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_出力応答スペクトル軸名称.Image = CType(resources.GetObject("Pic_出力応答スペクトル軸名称.Image"), System.Drawing.Image)
        Me.Pic_出力応答スペクトル軸名称.Location = New System.Drawing.Point(18, 234)
        Me.Pic_出力応答スペクトル軸名称.Name = "Pic_出力応答スペクトル軸名称"
        Me.Pic_出力応答スペクトル軸名称.Size = New System.Drawing.Size(24, 168)
        Me.Pic_出力応答スペクトル軸名称.TabIndex = 17
        Me.Pic_出力応答スペクトル軸名称.TabStop = False
        '
        'Pic_出力応答スペクトル
        '
        Me.Pic_出力応答スペクトル.BackColor = System.Drawing.Color.White
        Me.Pic_出力応答スペクトル.Location = New System.Drawing.Point(72, 120)
        Me.Pic_出力応答スペクトル.Name = "Pic_出力応答スペクトル"
        Me.Pic_出力応答スペクトル.Size = New System.Drawing.Size(380, 378)
        Me.Pic_出力応答スペクトル.TabIndex = 15
        Me.Pic_出力応答スペクトル.TabStop = False
        '
        'Pic_出力応答スペクトル軸値
        '
        Me.Pic_出力応答スペクトル軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_出力応答スペクトル軸値.Location = New System.Drawing.Point(12, 108)
        Me.Pic_出力応答スペクトル軸値.Name = "Pic_出力応答スペクトル軸値"
        Me.Pic_出力応答スペクトル軸値.Size = New System.Drawing.Size(460, 426)
        Me.Pic_出力応答スペクトル軸値.TabIndex = 16
        Me.Pic_出力応答スペクトル軸値.TabStop = False
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.Transparent
        Me.TabPage11.Controls.Add(Me.Label29)
        Me.TabPage11.Controls.Add(Me.Pic_フィルター形状)
        Me.TabPage11.Controls.Add(Me.GroupBox2)
        Me.TabPage11.Controls.Add(Me.Pic_出力フーリエスペクトル軸名称)
        Me.TabPage11.Controls.Add(Me.Pic_出力フーリエスペクトル)
        Me.TabPage11.Controls.Add(Me.Pic_出力フーリエスペクトル軸値)
        Me.TabPage11.Controls.Add(Me.Pic_フィルター軸値)
        Me.TabPage11.Location = New System.Drawing.Point(4, 28)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(928, 550)
        Me.TabPage11.TabIndex = 2
        Me.TabPage11.Text = "加速度フーリエスペクトル"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(618, 96)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(89, 15)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "フィルター形状"
        Me.Label29.Visible = False
        '
        'Pic_フィルター形状
        '
        Me.Pic_フィルター形状.BackColor = System.Drawing.Color.White
        Me.Pic_フィルター形状.Location = New System.Drawing.Point(528, 120)
        Me.Pic_フィルター形状.Name = "Pic_フィルター形状"
        Me.Pic_フィルター形状.Size = New System.Drawing.Size(270, 240)
        Me.Pic_フィルター形状.TabIndex = 22
        Me.Pic_フィルター形状.TabStop = False
        Me.Pic_フィルター形状.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Txt_0507)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Txt_0506)
        Me.GroupBox2.Location = New System.Drawing.Point(72, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(380, 78)
        Me.GroupBox2.TabIndex = 21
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
        Me.Pic_出力フーリエスペクトル軸名称.Location = New System.Drawing.Point(18, 234)
        Me.Pic_出力フーリエスペクトル軸名称.Name = "Pic_出力フーリエスペクトル軸名称"
        Me.Pic_出力フーリエスペクトル軸名称.Size = New System.Drawing.Size(16, 196)
        Me.Pic_出力フーリエスペクトル軸名称.TabIndex = 20
        Me.Pic_出力フーリエスペクトル軸名称.TabStop = False
        '
        'Pic_出力フーリエスペクトル
        '
        Me.Pic_出力フーリエスペクトル.BackColor = System.Drawing.Color.White
        Me.Pic_出力フーリエスペクトル.Location = New System.Drawing.Point(72, 120)
        Me.Pic_出力フーリエスペクトル.Name = "Pic_出力フーリエスペクトル"
        Me.Pic_出力フーリエスペクトル.Size = New System.Drawing.Size(380, 378)
        Me.Pic_出力フーリエスペクトル.TabIndex = 18
        Me.Pic_出力フーリエスペクトル.TabStop = False
        '
        'Pic_出力フーリエスペクトル軸値
        '
        Me.Pic_出力フーリエスペクトル軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_出力フーリエスペクトル軸値.Location = New System.Drawing.Point(12, 108)
        Me.Pic_出力フーリエスペクトル軸値.Name = "Pic_出力フーリエスペクトル軸値"
        Me.Pic_出力フーリエスペクトル軸値.Size = New System.Drawing.Size(460, 426)
        Me.Pic_出力フーリエスペクトル軸値.TabIndex = 19
        Me.Pic_出力フーリエスペクトル軸値.TabStop = False
        '
        'Pic_フィルター軸値
        '
        Me.Pic_フィルター軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_フィルター軸値.Location = New System.Drawing.Point(480, 114)
        Me.Pic_フィルター軸値.Name = "Pic_フィルター軸値"
        Me.Pic_フィルター軸値.Size = New System.Drawing.Size(324, 282)
        Me.Pic_フィルター軸値.TabIndex = 23
        Me.Pic_フィルター軸値.TabStop = False
        Me.Pic_フィルター軸値.Visible = False
        '
        'Tab_06
        '
        Me.Tab_06.Controls.Add(Me.TabPage12)
        Me.Tab_06.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_06.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_06.Location = New System.Drawing.Point(1037, 112)
        Me.Tab_06.Name = "Tab_06"
        Me.Tab_06.SelectedIndex = 0
        Me.Tab_06.Size = New System.Drawing.Size(936, 582)
        Me.Tab_06.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_06.TabIndex = 21
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.Transparent
        Me.TabPage12.Controls.Add(Me.GroupBox27)
        Me.TabPage12.Controls.Add(Me.Panel13)
        Me.TabPage12.Controls.Add(Me.Lbl_0608)
        Me.TabPage12.Controls.Add(Me.Label153)
        Me.TabPage12.Controls.Add(Me.GroupBox26)
        Me.TabPage12.Controls.Add(Me.GroupBox21)
        Me.TabPage12.Controls.Add(Me.GroupBox25)
        Me.TabPage12.Controls.Add(Me.GroupBox24)
        Me.TabPage12.Controls.Add(Me.GroupBox23)
        Me.TabPage12.Controls.Add(Me.GroupBox22)
        Me.TabPage12.Controls.Add(Me.AeC_GRID8)
        Me.TabPage12.Controls.Add(Me.Label151)
        Me.TabPage12.Location = New System.Drawing.Point(4, 28)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(928, 550)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Text = "FLIP解析ナビゲータ"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Btn_0616)
        Me.GroupBox27.Location = New System.Drawing.Point(702, 450)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(216, 90)
        Me.GroupBox27.TabIndex = 39
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "解析諸元の変換"
        '
        'Btn_0616
        '
        Me.Btn_0616.Location = New System.Drawing.Point(12, 36)
        Me.Btn_0616.Name = "Btn_0616"
        Me.Btn_0616.Size = New System.Drawing.Size(192, 30)
        Me.Btn_0616.TabIndex = 39
        Me.Btn_0616.Text = "FLIP解析 → 等価線形解析"
        Me.Btn_0616.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Txt_0606)
        Me.Panel13.Controls.Add(Me.Txt_0605)
        Me.Panel13.Controls.Add(Me.Txt_0604)
        Me.Panel13.Controls.Add(Me.Txt_0603)
        Me.Panel13.Controls.Add(Me.Txt_0602)
        Me.Panel13.Controls.Add(Me.Txt_0601)
        Me.Panel13.Controls.Add(Me.Lbl_0607)
        Me.Panel13.Controls.Add(Me.Lbl_0606)
        Me.Panel13.Controls.Add(Me.Lbl_0605)
        Me.Panel13.Controls.Add(Me.Lbl_0601)
        Me.Panel13.Controls.Add(Me.Lbl_0604)
        Me.Panel13.Controls.Add(Me.Lbl_0603)
        Me.Panel13.Controls.Add(Me.Lbl_0602)
        Me.Panel13.Controls.Add(Me.Label157)
        Me.Panel13.Location = New System.Drawing.Point(648, 186)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(270, 252)
        Me.Panel13.TabIndex = 38
        '
        'Txt_0606
        '
        Me.Txt_0606.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0606.Location = New System.Drawing.Point(168, 198)
        Me.Txt_0606.Name = "Txt_0606"
        Me.Txt_0606.ReadOnly = True
        Me.Txt_0606.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0606.TabIndex = 16
        '
        'Txt_0605
        '
        Me.Txt_0605.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0605.Location = New System.Drawing.Point(168, 174)
        Me.Txt_0605.Name = "Txt_0605"
        Me.Txt_0605.ReadOnly = True
        Me.Txt_0605.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0605.TabIndex = 15
        '
        'Txt_0604
        '
        Me.Txt_0604.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0604.Location = New System.Drawing.Point(168, 150)
        Me.Txt_0604.Name = "Txt_0604"
        Me.Txt_0604.ReadOnly = True
        Me.Txt_0604.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0604.TabIndex = 14
        '
        'Txt_0603
        '
        Me.Txt_0603.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0603.Location = New System.Drawing.Point(168, 90)
        Me.Txt_0603.Name = "Txt_0603"
        Me.Txt_0603.ReadOnly = True
        Me.Txt_0603.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0603.TabIndex = 13
        '
        'Txt_0602
        '
        Me.Txt_0602.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0602.Location = New System.Drawing.Point(168, 66)
        Me.Txt_0602.Name = "Txt_0602"
        Me.Txt_0602.ReadOnly = True
        Me.Txt_0602.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0602.TabIndex = 12
        '
        'Txt_0601
        '
        Me.Txt_0601.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0601.Location = New System.Drawing.Point(168, 42)
        Me.Txt_0601.Name = "Txt_0601"
        Me.Txt_0601.ReadOnly = True
        Me.Txt_0601.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0601.TabIndex = 11
        '
        'Lbl_0607
        '
        Me.Lbl_0607.AutoSize = True
        Me.Lbl_0607.Location = New System.Drawing.Point(18, 204)
        Me.Lbl_0607.Name = "Lbl_0607"
        Me.Lbl_0607.Size = New System.Drawing.Size(112, 15)
        Me.Lbl_0607.TabIndex = 7
        Me.Lbl_0607.Text = "照査用設計震度"
        '
        'Lbl_0606
        '
        Me.Lbl_0606.AutoSize = True
        Me.Lbl_0606.Location = New System.Drawing.Point(18, 180)
        Me.Lbl_0606.Name = "Lbl_0606"
        Me.Lbl_0606.Size = New System.Drawing.Size(112, 15)
        Me.Lbl_0606.TabIndex = 6
        Me.Lbl_0606.Text = "照査用設計震度"
        '
        'Lbl_0605
        '
        Me.Lbl_0605.AutoSize = True
        Me.Lbl_0605.Location = New System.Drawing.Point(18, 156)
        Me.Lbl_0605.Name = "Lbl_0605"
        Me.Lbl_0605.Size = New System.Drawing.Size(112, 15)
        Me.Lbl_0605.TabIndex = 5
        Me.Lbl_0605.Text = "照査用設計震度"
        '
        'Lbl_0601
        '
        Me.Lbl_0601.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0601.Location = New System.Drawing.Point(24, 126)
        Me.Lbl_0601.Name = "Lbl_0601"
        Me.Lbl_0601.Size = New System.Drawing.Size(222, 18)
        Me.Lbl_0601.TabIndex = 4
        Me.Lbl_0601.Text = "構造物タイプ"
        Me.Lbl_0601.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_0604
        '
        Me.Lbl_0604.AutoSize = True
        Me.Lbl_0604.Location = New System.Drawing.Point(18, 96)
        Me.Lbl_0604.Name = "Lbl_0604"
        Me.Lbl_0604.Size = New System.Drawing.Size(148, 15)
        Me.Lbl_0604.TabIndex = 3
        Me.Lbl_0604.Text = "ﾌｨﾙﾀｰ処理後 　 （gal）"
        '
        'Lbl_0603
        '
        Me.Lbl_0603.AutoSize = True
        Me.Lbl_0603.Location = New System.Drawing.Point(18, 72)
        Me.Lbl_0603.Name = "Lbl_0603"
        Me.Lbl_0603.Size = New System.Drawing.Size(145, 15)
        Me.Lbl_0603.TabIndex = 2
        Me.Lbl_0603.Text = "応答地震波　　　（gal）"
        '
        'Lbl_0602
        '
        Me.Lbl_0602.AutoSize = True
        Me.Lbl_0602.Location = New System.Drawing.Point(18, 48)
        Me.Lbl_0602.Name = "Lbl_0602"
        Me.Lbl_0602.Size = New System.Drawing.Size(145, 15)
        Me.Lbl_0602.TabIndex = 1
        Me.Lbl_0602.Text = "入力地震波　　　（gal）"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label157.Location = New System.Drawing.Point(72, 12)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(119, 15)
        Me.Label157.TabIndex = 0
        Me.Label157.Text = "照査用設計震度"
        '
        'Lbl_0608
        '
        Me.Lbl_0608.AutoSize = True
        Me.Lbl_0608.Location = New System.Drawing.Point(156, 168)
        Me.Lbl_0608.Name = "Lbl_0608"
        Me.Lbl_0608.Size = New System.Drawing.Size(64, 15)
        Me.Lbl_0608.TabIndex = 37
        Me.Lbl_0608.Text = "ファイル名"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label153.Location = New System.Drawing.Point(6, 168)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(150, 15)
        Me.Label153.TabIndex = 36
        Me.Label153.Text = "FLIP解析データ諸元："
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Opt_0601)
        Me.GroupBox26.Controls.Add(Me.Opt_0600)
        Me.GroupBox26.Controls.Add(Me.Btn_0615)
        Me.GroupBox26.Controls.Add(Me.Txt_0608)
        Me.GroupBox26.Controls.Add(Me.Txt_0607)
        Me.GroupBox26.Controls.Add(Me.Label155)
        Me.GroupBox26.Controls.Add(Me.Label154)
        Me.GroupBox26.Controls.Add(Me.Label149)
        Me.GroupBox26.Controls.Add(Me.Label150)
        Me.GroupBox26.Controls.Add(Me.Label152)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 450)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(684, 90)
        Me.GroupBox26.TabIndex = 35
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "０：解析環境設定（下記の解析フォルダにてFLIP解析を実行します）"
        '
        'Opt_0601
        '
        Me.Opt_0601.AutoSize = True
        Me.Opt_0601.Location = New System.Drawing.Point(606, 30)
        Me.Opt_0601.Name = "Opt_0601"
        Me.Opt_0601.Size = New System.Drawing.Size(71, 19)
        Me.Opt_0601.TabIndex = 34
        Me.Opt_0601.TabStop = True
        Me.Opt_0601.Text = "64bit版"
        Me.Opt_0601.UseVisualStyleBackColor = True
        '
        'Opt_0600
        '
        Me.Opt_0600.AutoSize = True
        Me.Opt_0600.Location = New System.Drawing.Point(534, 30)
        Me.Opt_0600.Name = "Opt_0600"
        Me.Opt_0600.Size = New System.Drawing.Size(71, 19)
        Me.Opt_0600.TabIndex = 33
        Me.Opt_0600.TabStop = True
        Me.Opt_0600.Text = "32bit版"
        Me.Opt_0600.UseVisualStyleBackColor = True
        '
        'Btn_0615
        '
        Me.Btn_0615.Location = New System.Drawing.Point(606, 56)
        Me.Btn_0615.Name = "Btn_0615"
        Me.Btn_0615.Size = New System.Drawing.Size(66, 24)
        Me.Btn_0615.TabIndex = 32
        Me.Btn_0615.Text = "選択"
        Me.Btn_0615.UseVisualStyleBackColor = True
        '
        'Txt_0608
        '
        Me.Txt_0608.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0608.ForeColor = System.Drawing.Color.Blue
        Me.Txt_0608.Location = New System.Drawing.Point(120, 58)
        Me.Txt_0608.Name = "Txt_0608"
        Me.Txt_0608.ReadOnly = True
        Me.Txt_0608.Size = New System.Drawing.Size(474, 20)
        Me.Txt_0608.TabIndex = 31
        Me.Txt_0608.Text = "未設定"
        '
        'Txt_0607
        '
        Me.Txt_0607.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0607.ForeColor = System.Drawing.Color.Blue
        Me.Txt_0607.Location = New System.Drawing.Point(120, 28)
        Me.Txt_0607.Name = "Txt_0607"
        Me.Txt_0607.ReadOnly = True
        Me.Txt_0607.Size = New System.Drawing.Size(402, 20)
        Me.Txt_0607.TabIndex = 30
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(18, 60)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(92, 15)
        Me.Label155.TabIndex = 29
        Me.Label155.Text = "FLIPプログラム"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(18, 30)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(80, 15)
        Me.Label154.TabIndex = 28
        Me.Label154.Text = "解析フォルダ"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(0, 36)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(0, 15)
        Me.Label149.TabIndex = 27
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(0, 12)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(0, 15)
        Me.Label150.TabIndex = 24
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(0, 60)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(0, 15)
        Me.Label152.TabIndex = 26
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Btn_0603)
        Me.GroupBox21.Controls.Add(Me.Btn_0602)
        Me.GroupBox21.Controls.Add(Me.Btn_0601)
        Me.GroupBox21.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(162, 144)
        Me.GroupBox21.TabIndex = 30
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "１：データ読込み"
        '
        'Btn_0603
        '
        Me.Btn_0603.Location = New System.Drawing.Point(18, 96)
        Me.Btn_0603.Name = "Btn_0603"
        Me.Btn_0603.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0603.TabIndex = 33
        Me.Btn_0603.Text = "Vsの編集"
        Me.Btn_0603.UseVisualStyleBackColor = True
        '
        'Btn_0602
        '
        Me.Btn_0602.Location = New System.Drawing.Point(18, 60)
        Me.Btn_0602.Name = "Btn_0602"
        Me.Btn_0602.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0602.TabIndex = 32
        Me.Btn_0602.Text = "土層図表示"
        Me.Btn_0602.UseVisualStyleBackColor = True
        '
        'Btn_0601
        '
        Me.Btn_0601.Location = New System.Drawing.Point(18, 24)
        Me.Btn_0601.Name = "Btn_0601"
        Me.Btn_0601.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0601.TabIndex = 31
        Me.Btn_0601.Text = "FLIP解析ファイル"
        Me.Btn_0601.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Btn_0614)
        Me.GroupBox25.Controls.Add(Me.Btn_0613)
        Me.GroupBox25.Controls.Add(Me.Btn_0612)
        Me.GroupBox25.Controls.Add(Me.PrgBar_03)
        Me.GroupBox25.Location = New System.Drawing.Point(756, 12)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(162, 144)
        Me.GroupBox25.TabIndex = 34
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "５：設計震度"
        '
        'Btn_0614
        '
        Me.Btn_0614.Location = New System.Drawing.Point(18, 96)
        Me.Btn_0614.Name = "Btn_0614"
        Me.Btn_0614.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0614.TabIndex = 41
        Me.Btn_0614.Text = "処理波形表示"
        Me.Btn_0614.UseVisualStyleBackColor = True
        '
        'Btn_0613
        '
        Me.Btn_0613.Location = New System.Drawing.Point(18, 60)
        Me.Btn_0613.Name = "Btn_0613"
        Me.Btn_0613.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0613.TabIndex = 40
        Me.Btn_0613.Text = "震度算出"
        Me.Btn_0613.UseVisualStyleBackColor = True
        '
        'Btn_0612
        '
        Me.Btn_0612.Location = New System.Drawing.Point(18, 24)
        Me.Btn_0612.Name = "Btn_0612"
        Me.Btn_0612.Size = New System.Drawing.Size(126, 30)
        Me.Btn_0612.TabIndex = 39
        Me.Btn_0612.Text = "フィルター設定"
        Me.Btn_0612.UseVisualStyleBackColor = True
        '
        'PrgBar_03
        '
        Me.PrgBar_03.Location = New System.Drawing.Point(18, 60)
        Me.PrgBar_03.Name = "PrgBar_03"
        Me.PrgBar_03.Size = New System.Drawing.Size(126, 30)
        Me.PrgBar_03.TabIndex = 40
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Btn_0611)
        Me.GroupBox24.Controls.Add(Me.Btn_0610)
        Me.GroupBox24.Controls.Add(Me.Btn_0609)
    End Sub
End Class
