Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "帳票出力"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "操作説明"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsb_01, Me.Tsb_02, Me.Tsb_03, Me.Tsb_09, Me.Tsb_04, Me.Tsb_08, Me.Tsb_05, Me.Tsb_07, Me.Tsb_06})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 49)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(1400, 40)
        Me.ToolStrip3.TabIndex = 14
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'Tsb_01
        '
        Me.Tsb_01.AutoSize = False
        Me.Tsb_01.Checked = True
        Me.Tsb_01.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.Tsb_01.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tsb_01.Image = CType(resources.GetObject("Tsb_01.Image"), System.Drawing.Image)
        Me.Tsb_01.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_01.Name = "Tsb_01"
        Me.Tsb_01.Size = New System.Drawing.Size(70, 38)
        Me.Tsb_01.Text = "基本条件"
        Me.Tsb_01.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsb_02
        '
        Me.Tsb_02.AutoSize = False
        Me.Tsb_02.Image = CType(resources.GetObject("Tsb_02.Image"), System.Drawing.Image)
        Me.Tsb_02.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_02.Name = "Tsb_02"
        Me.Tsb_02.Size = New System.Drawing.Size(70, 38)
        Me.Tsb_02.Text = "地盤"
        Me.Tsb_02.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tsb_02.ToolTipText = "地盤条件"
        '
        'Tsb_03
        '
        Me.Tsb_03.AutoSize = False
        Me.Tsb_03.Image = CType(resources.GetObject("Tsb_03.Image"), System.Drawing.Image)
        Me.Tsb_03.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_03.Name = "Tsb_03"
        Me.Tsb_03.Size = New System.Drawing.Size(70, 38)
        Me.Tsb_03.Text = "液状化"
        Me.Tsb_03.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tsb_03.ToolTipText = "液状化条件"
        '
        'Tsb_09
        '
        Me.Tsb_09.AutoSize = False
        Me.Tsb_09.Image = CType(resources.GetObject("Tsb_09.Image"), System.Drawing.Image)
        Me.Tsb_09.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_09.Name = "Tsb_09"
        Me.Tsb_09.Size = New System.Drawing.Size(70, 38)
        Me.Tsb_09.Text = "設計震度"
        Me.Tsb_09.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tsb_09.ToolTipText = "照査用震度算出条件"
        '
        'Tsb_04
        '
        Me.Tsb_04.AutoSize = False
        Me.Tsb_04.Image = CType(resources.GetObject("Tsb_04.Image"), System.Drawing.Image)
        Me.Tsb_04.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_04.Name = "Tsb_04"
        Me.Tsb_04.Size = New System.Drawing.Size(70, 38)
        Me.Tsb_04.Text = "入力波形"
        Me.Tsb_04.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsb_08
        '
        Me.Tsb_08.Name = "Tsb_08"
        Me.Tsb_08.Size = New System.Drawing.Size(6, 40)
        '
        'Tsb_05
        '
        Me.Tsb_05.AutoSize = False
        Me.Tsb_05.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tsb_05.Image = CType(resources.GetObject("Tsb_05.Image"), System.Drawing.Image)
        Me.Tsb_05.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_05.Name = "Tsb_05"
        Me.Tsb_05.Size = New System.Drawing.Size(70, 38)
        Me.Tsb_05.Text = "出力波形"
        Me.Tsb_05.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsb_07
        '
        Me.Tsb_07.AutoSize = False
        Me.Tsb_07.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tsb_07.Image = CType(resources.GetObject("Tsb_07.Image"), System.Drawing.Image)
        Me.Tsb_07.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_07.Name = "Tsb_07"
        Me.Tsb_07.Size = New System.Drawing.Size(70, 38)
        Me.Tsb_07.Text = "予測判定"
        Me.Tsb_07.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tsb_07.ToolTipText = "液状化予測・判定"
        '
        'Tsb_06
        '
        Me.Tsb_06.AutoSize = False
        Me.Tsb_06.Image = CType(resources.GetObject("Tsb_06.Image"), System.Drawing.Image)
        Me.Tsb_06.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsb_06.Name = "Tsb_06"
        Me.Tsb_06.Size = New System.Drawing.Size(70, 38)
        Me.Tsb_06.Text = "FLIP解析"
        Me.Tsb_06.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tab_01
        '
        Me.Tab_01.Controls.Add(Me.Tab_P000)
        Me.Tab_01.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_01.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_01.Location = New System.Drawing.Point(618, 528)
        Me.Tab_01.Name = "Tab_01"
        Me.Tab_01.SelectedIndex = 0
        Me.Tab_01.Size = New System.Drawing.Size(618, 576)
        Me.Tab_01.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_01.TabIndex = 16
        '
        'Tab_P000
        '
        Me.Tab_P000.BackColor = System.Drawing.Color.Transparent
        Me.Tab_P000.Controls.Add(Me.GroupBox1)
        Me.Tab_P000.Controls.Add(Me.Gpb_0102)
        Me.Tab_P000.Controls.Add(Me.Label1)
        Me.Tab_P000.Controls.Add(Me.Txt_0100)
        Me.Tab_P000.Controls.Add(Me.Gpb_0104)
        Me.Tab_P000.Controls.Add(Me.Gpb_0103)
        Me.Tab_P000.Controls.Add(Me.Gpb_gm0001)
        Me.Tab_P000.Controls.Add(Me.Gpb_0101)
        Me.Tab_P000.Controls.Add(Me.Gpb_0105)
        Me.Tab_P000.Location = New System.Drawing.Point(4, 28)
        Me.Tab_P000.Name = "Tab_P000"
        Me.Tab_P000.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_P000.Size = New System.Drawing.Size(610, 544)
        Me.Tab_P000.TabIndex = 0
        Me.Tab_P000.Text = "計算条件"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Btn_0101)
        Me.GroupBox1.Controls.Add(Me.Lbl_0102)
        Me.GroupBox1.Controls.Add(Me.Lbl_0101)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(342, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 108)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "設計震度、帳票の表記方法"
        '
        'Btn_0101
        '
        Me.Btn_0101.Location = New System.Drawing.Point(126, 78)
        Me.Btn_0101.Name = "Btn_0101"
        Me.Btn_0101.Size = New System.Drawing.Size(120, 24)
        Me.Btn_0101.TabIndex = 29
        Me.Btn_0101.Text = "編集"
        Me.Btn_0101.UseVisualStyleBackColor = True
        '
        'Lbl_0102
        '
        Me.Lbl_0102.AutoSize = True
        Me.Lbl_0102.Location = New System.Drawing.Point(132, 42)
        Me.Lbl_0102.Name = "Lbl_0102"
        Me.Lbl_0102.Size = New System.Drawing.Size(75, 15)
        Me.Lbl_0102.TabIndex = 28
        Me.Lbl_0102.Text = "：四捨五入"
        '
        'Lbl_0101
        '
        Me.Lbl_0101.AutoSize = True
        Me.Lbl_0101.Location = New System.Drawing.Point(132, 18)
        Me.Lbl_0101.Name = "Lbl_0101"
        Me.Lbl_0101.Size = New System.Drawing.Size(38, 15)
        Me.Lbl_0101.TabIndex = 27
        Me.Lbl_0101.Text = "：2桁"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "丸め方法"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 15)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "小数点以下桁数"
        '
        'Gpb_0102
        '
        Me.Gpb_0102.Controls.Add(Me.Panel15)
        Me.Gpb_0102.Controls.Add(Me.Btn_0103)
        Me.Gpb_0102.Controls.Add(Me.Txt_0101)
        Me.Gpb_0102.Controls.Add(Me.wave_fname)
        Me.Gpb_0102.Controls.Add(Me.Opt_0109)
        Me.Gpb_0102.Controls.Add(Me.Opt_0108)
        Me.Gpb_0102.Controls.Add(Me.Label10)
        Me.Gpb_0102.Location = New System.Drawing.Point(6, 378)
        Me.Gpb_0102.Name = "Gpb_0102"
        Me.Gpb_0102.Size = New System.Drawing.Size(594, 162)
        Me.Gpb_0102.TabIndex = 6
        Me.Gpb_0102.TabStop = False
        Me.Gpb_0102.Text = "加速度波形の算出位置"
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Opt_0106)
        Me.Panel15.Controls.Add(Me.Opt_0107)
        Me.Panel15.Location = New System.Drawing.Point(420, 24)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(108, 66)
        Me.Panel15.TabIndex = 31
        '
        'Opt_0106
        '
        Me.Opt_0106.AutoSize = True
        Me.Opt_0106.Location = New System.Drawing.Point(6, 18)
        Me.Opt_0106.Name = "Opt_0106"
        Me.Opt_0106.Size = New System.Drawing.Size(95, 19)
        Me.Opt_0106.TabIndex = 22
        Me.Opt_0106.TabStop = True
        Me.Opt_0106.Text = "E+F（標準）"
        Me.Opt_0106.UseVisualStyleBackColor = True
        '
        'Opt_0107
        '
        Me.Opt_0107.AutoSize = True
        Me.Opt_0107.Location = New System.Drawing.Point(6, 42)
        Me.Opt_0107.Name = "Opt_0107"
        Me.Opt_0107.Size = New System.Drawing.Size(41, 19)
        Me.Opt_0107.TabIndex = 23
        Me.Opt_0107.TabStop = True
        Me.Opt_0107.Text = "2E"
        Me.Opt_0107.UseVisualStyleBackColor = True
        '
        'Btn_0103
        '
        Me.Btn_0103.Location = New System.Drawing.Point(462, 96)
        Me.Btn_0103.Name = "Btn_0103"
        Me.Btn_0103.Size = New System.Drawing.Size(120, 24)
        Me.Btn_0103.TabIndex = 30
        Me.Btn_0103.Text = "フォルダ選択"
        Me.Btn_0103.UseVisualStyleBackColor = True
        '
        'Txt_0101
        '
        Me.Txt_0101.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0101.Location = New System.Drawing.Point(234, 42)
        Me.Txt_0101.Name = "Txt_0101"
        Me.Txt_0101.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0101.TabIndex = 22
        '
        'wave_fname
        '
        Me.wave_fname.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.wave_fname.ForeColor = System.Drawing.Color.Blue
        Me.wave_fname.Location = New System.Drawing.Point(18, 126)
        Me.wave_fname.Name = "wave_fname"
        Me.wave_fname.ReadOnly = True
        Me.wave_fname.Size = New System.Drawing.Size(564, 22)
        Me.wave_fname.TabIndex = 9
        '
        'Opt_0109
        '
        Me.Opt_0109.AutoSize = True
        Me.Opt_0109.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0109.Name = "Opt_0109"
        Me.Opt_0109.Size = New System.Drawing.Size(401, 19)
        Me.Opt_0109.TabIndex = 8
        Me.Opt_0109.TabStop = True
        Me.Opt_0109.Text = "任意指定位置　　　　標高（m）　　　　　　　　　　出力波のタイプ"
        Me.Opt_0109.UseVisualStyleBackColor = True
        '
        'Opt_0108
        '
        Me.Opt_0108.AutoSize = True
        Me.Opt_0108.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0108.Name = "Opt_0108"
        Me.Opt_0108.Size = New System.Drawing.Size(146, 19)
        Me.Opt_0108.TabIndex = 7
        Me.Opt_0108.TabStop = True
        Me.Opt_0108.Text = "地表面位置（標準）"
        Me.Opt_0108.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(318, 15)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "加速度波形の出力フォルダ（ファイル名：WAVE_ANS）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "業務名称"
        '
        'Txt_0100
        '
        Me.Txt_0100.Location = New System.Drawing.Point(90, 18)
        Me.Txt_0100.Name = "Txt_0100"
        Me.Txt_0100.Size = New System.Drawing.Size(510, 22)
        Me.Txt_0100.TabIndex = 0
        '
        'Gpb_0104
        '
        Me.Gpb_0104.Controls.Add(Me.Chk_0106)
        Me.Gpb_0104.Location = New System.Drawing.Point(6, 318)
        Me.Gpb_0104.Name = "Gpb_0104"
        Me.Gpb_0104.Size = New System.Drawing.Size(594, 54)
        Me.Gpb_0104.TabIndex = 4
        Me.Gpb_0104.TabStop = False
        Me.Gpb_0104.Text = "入力地震波の補正（漁港施設の地震・津波対策において必要になる場合があります）"
        '
        'Chk_0106
        '
        Me.Chk_0106.AutoSize = True
        Me.Chk_0106.BackColor = System.Drawing.SystemColors.Control
        Me.Chk_0106.Location = New System.Drawing.Point(18, 24)
        Me.Chk_0106.Name = "Chk_0106"
        Me.Chk_0106.Size = New System.Drawing.Size(350, 19)
        Me.Chk_0106.TabIndex = 11
        Me.Chk_0106.Text = "入力地震波に対しSMAC-B2相当フィルタを適用します"
        Me.Chk_0106.UseVisualStyleBackColor = False
        '
        'Gpb_0103
        '
        Me.Gpb_0103.Controls.Add(Me.Txt_0136)
        Me.Gpb_0103.Controls.Add(Me.Opt_0105)
        Me.Gpb_0103.Controls.Add(Me.Opt_0104)
        Me.Gpb_0103.Location = New System.Drawing.Point(6, 240)
        Me.Gpb_0103.Name = "Gpb_0103"
        Me.Gpb_0103.Size = New System.Drawing.Size(594, 72)
        Me.Gpb_0103.TabIndex = 3
        Me.Gpb_0103.TabStop = False
        Me.Gpb_0103.Text = "設計震度を算出する際の適用基準"
        '
        'Txt_0136
        '
        Me.Txt_0136.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0136.Location = New System.Drawing.Point(498, 42)
        Me.Txt_0136.Name = "Txt_0136"
        Me.Txt_0136.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0136.TabIndex = 28
        Me.Txt_0136.Visible = False
        '
        'Opt_0105
        '
        Me.Opt_0105.AutoSize = True
        Me.Opt_0105.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0105.Name = "Opt_0105"
        Me.Opt_0105.Size = New System.Drawing.Size(85, 19)
        Me.Opt_0105.TabIndex = 6
        Me.Opt_0105.TabStop = True
        Me.Opt_0105.Text = "漁港基準"
        Me.Opt_0105.UseVisualStyleBackColor = True
        '
        'Opt_0104
        '
        Me.Opt_0104.AutoSize = True
        Me.Opt_0104.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0104.Name = "Opt_0104"
        Me.Opt_0104.Size = New System.Drawing.Size(85, 19)
        Me.Opt_0104.TabIndex = 5
        Me.Opt_0104.TabStop = True
        Me.Opt_0104.Text = "港湾基準"
        Me.Opt_0104.UseVisualStyleBackColor = True
        '
        'Gpb_gm0001
        '
        Me.Gpb_gm0001.Controls.Add(Me.Btn_0100)
        Me.Gpb_gm0001.Controls.Add(Me.Opt_0103)
        Me.Gpb_gm0001.Controls.Add(Me.Opt_0102)
        Me.Gpb_gm0001.Controls.Add(Me.Opt_0101)
        Me.Gpb_gm0001.Location = New System.Drawing.Point(6, 48)
        Me.Gpb_gm0001.Name = "Gpb_gm0001"
        Me.Gpb_gm0001.Size = New System.Drawing.Size(324, 108)
        Me.Gpb_gm0001.TabIndex = 1
        Me.Gpb_gm0001.TabStop = False
        Me.Gpb_gm0001.Text = "解析方法（1次元地震応答解析）"
        '
        'Btn_0100
        '
        Me.Btn_0100.Location = New System.Drawing.Point(192, 78)
        Me.Btn_0100.Name = "Btn_0100"
        Me.Btn_0100.Size = New System.Drawing.Size(120, 24)
        Me.Btn_0100.TabIndex = 30
        Me.Btn_0100.Text = "引き戻し解析"
        Me.Btn_0100.UseVisualStyleBackColor = True
        '
        'Opt_0103
        '
        Me.Opt_0103.AutoSize = True
        Me.Opt_0103.Location = New System.Drawing.Point(18, 66)
        Me.Opt_0103.Name = "Opt_0103"
        Me.Opt_0103.Size = New System.Drawing.Size(141, 19)
        Me.Opt_0103.TabIndex = 3
        Me.Opt_0103.TabStop = True
        Me.Opt_0103.Text = "FLIP解析ナビゲータ"
        Me.Opt_0103.UseVisualStyleBackColor = True
        '
        'Opt_0102
        '
        Me.Opt_0102.AutoSize = True
        Me.Opt_0102.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0102.Name = "Opt_0102"
        Me.Opt_0102.Size = New System.Drawing.Size(303, 19)
        Me.Opt_0102.TabIndex = 2
        Me.Opt_0102.TabStop = True
        Me.Opt_0102.Text = "ひずみ補間付き等価線形化法（DNYEQ互換）"
        Me.Opt_0102.UseVisualStyleBackColor = True
        '
        'Opt_0101
        '
        Me.Opt_0101.AutoSize = True
        Me.Opt_0101.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Opt_0101.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0101.Name = "Opt_0101"
        Me.Opt_0101.Size = New System.Drawing.Size(206, 19)
        Me.Opt_0101.TabIndex = 1
        Me.Opt_0101.TabStop = True
        Me.Opt_0101.Text = "等価線形化法（SHAKE互換）"
        Me.Opt_0101.UseVisualStyleBackColor = True
        '
        'Gpb_0101
        '
        Me.Gpb_0101.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_0101.Controls.Add(Me.Btn_0102)
        Me.Gpb_0101.Controls.Add(Me.Chk_0105)
        Me.Gpb_0101.Controls.Add(Me.Chk_0102)
        Me.Gpb_0101.Controls.Add(Me.Chk_0101)
        Me.Gpb_0101.Location = New System.Drawing.Point(6, 162)
        Me.Gpb_0101.Name = "Gpb_0101"
        Me.Gpb_0101.Size = New System.Drawing.Size(594, 72)
        Me.Gpb_0101.TabIndex = 2
        Me.Gpb_0101.TabStop = False
        Me.Gpb_0101.Text = "液状化の判定と設計震度の算出"
        '
        'Btn_0102
        '
        Me.Btn_0102.Location = New System.Drawing.Point(462, 42)
        Me.Btn_0102.Name = "Btn_0102"
        Me.Btn_0102.Size = New System.Drawing.Size(120, 24)
        Me.Btn_0102.TabIndex = 30
        Me.Btn_0102.Text = "帳票印刷設定"
        Me.Btn_0102.UseVisualStyleBackColor = True
        '
        'Chk_0105
        '
        Me.Chk_0105.AutoSize = True
        Me.Chk_0105.BackColor = System.Drawing.SystemColors.Control
        Me.Chk_0105.Location = New System.Drawing.Point(192, 18)
        Me.Chk_0105.Name = "Chk_0105"
        Me.Chk_0105.Size = New System.Drawing.Size(359, 19)
        Me.Chk_0105.TabIndex = 11
        Me.Chk_0105.Text = "地震動波形の影響を考慮した等価加速度の補正を行う"
        Me.Chk_0105.UseVisualStyleBackColor = False
        '
        'Chk_0102
        '
        Me.Chk_0102.AutoSize = True
        Me.Chk_0102.BackColor = System.Drawing.SystemColors.Control
        Me.Chk_0102.Location = New System.Drawing.Point(18, 42)
        Me.Chk_0102.Name = "Chk_0102"
        Me.Chk_0102.Size = New System.Drawing.Size(208, 19)
        Me.Chk_0102.TabIndex = 4
        Me.Chk_0102.Text = "照査用設計震度の算定を行う"
        Me.Chk_0102.UseVisualStyleBackColor = False
        '
        'Chk_0101
        '
        Me.Chk_0101.AutoSize = True
        Me.Chk_0101.BackColor = System.Drawing.SystemColors.Control
        Me.Chk_0101.Location = New System.Drawing.Point(18, 18)
        Me.Chk_0101.Name = "Chk_0101"
        Me.Chk_0101.Size = New System.Drawing.Size(148, 19)
        Me.Chk_0101.TabIndex = 3
        Me.Chk_0101.Text = "液状化の判定を行う"
        Me.Chk_0101.UseVisualStyleBackColor = False
        '
        'Gpb_0105
        '
        Me.Gpb_0105.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_0105.Controls.Add(Me.Btn_0107)
        Me.Gpb_0105.Controls.Add(Me.Chk_0107)
        Me.Gpb_0105.Location = New System.Drawing.Point(6, 162)
        Me.Gpb_0105.Name = "Gpb_0105"
        Me.Gpb_0105.Size = New System.Drawing.Size(594, 72)
        Me.Gpb_0105.TabIndex = 31
        Me.Gpb_0105.TabStop = False
        Me.Gpb_0105.Text = "液状化の判定と設計震度の算出"
        '
        'Btn_0107
        '
        Me.Btn_0107.Location = New System.Drawing.Point(462, 42)
        Me.Btn_0107.Name = "Btn_0107"
        Me.Btn_0107.Size = New System.Drawing.Size(120, 24)
        Me.Btn_0107.TabIndex = 30
        Me.Btn_0107.Text = "帳票印刷設定"
        Me.Btn_0107.UseVisualStyleBackColor = True
        '
        'Chk_0107
        '
        Me.Chk_0107.AutoSize = True
        Me.Chk_0107.BackColor = System.Drawing.SystemColors.Control
        Me.Chk_0107.Location = New System.Drawing.Point(18, 18)
        Me.Chk_0107.Name = "Chk_0107"
        Me.Chk_0107.Size = New System.Drawing.Size(359, 19)
        Me.Chk_0107.TabIndex = 11
        Me.Chk_0107.Text = "地震動波形の影響を考慮した等価加速度の補正を行う"
        Me.Chk_0107.UseVisualStyleBackColor = False
        '
        'Tab_02
        '
        Me.Tab_02.Controls.Add(Me.TabPage1)
        Me.Tab_02.Controls.Add(Me.TabPage2)
        Me.Tab_02.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_02.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_02.Location = New System.Drawing.Point(843, 136)
        Me.Tab_02.Name = "Tab_02"
        Me.Tab_02.SelectedIndex = 0
        Me.Tab_02.Size = New System.Drawing.Size(936, 582)
        Me.Tab_02.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_02.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.AeC_GRID3)
        Me.TabPage1.Controls.Add(Me.Txt_0203)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Txt_0201)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Txt_0204)
        Me.TabPage1.Controls.Add(Me.Txt_0202)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Gpb_0200)
        Me.TabPage1.Controls.Add(Me.Gpb_0201)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(928, 550)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "地盤条件"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label94)
        Me.Panel2.Controls.Add(Me.Label93)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Location = New System.Drawing.Point(6, 330)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(498, 66)
        Me.Panel2.TabIndex = 44
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.ForeColor = System.Drawing.Color.Red
        Me.Label94.Location = New System.Drawing.Point(6, 42)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(483, 15)
        Me.Label94.TabIndex = 34
        Me.Label94.Text = "静止土圧係数：入力を省略（0.000）した場合はを規定値（0.500）として扱います"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.ForeColor = System.Drawing.Color.Red
        Me.Label93.Location = New System.Drawing.Point(6, 24)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(432, 15)
        Me.Label93.TabIndex = 33
        Me.Label93.Text = "空中重量：地下水位より上は湿潤重量、以下は飽和重量を入力します"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Red
        Me.Label45.Location = New System.Drawing.Point(6, 6)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(431, 15)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "基盤：最下データを基盤とし、条件に関わらず材料特性は弾性となります"
        '
        'Txt_0203
        '
        Me.Txt_0203.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0203.Location = New System.Drawing.Point(162, 468)
        Me.Txt_0203.Name = "Txt_0203"
        Me.Txt_0203.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0203.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 474)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(127, 15)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "上載荷重（kN/m2）"
        '
        'Txt_0201
        '
        Me.Txt_0201.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0201.Location = New System.Drawing.Point(162, 420)
        Me.Txt_0201.Name = "Txt_0201"
        Me.Txt_0201.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0201.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(18, 450)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(124, 15)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "地下水位標高（m）"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(18, 426)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(314, 15)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "弾性限界周波数（Hz）　　　　　　　　　（標準：6Hz）"
        '
        'Txt_0204
        '
        Me.Txt_0204.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0204.Location = New System.Drawing.Point(162, 492)
        Me.Txt_0204.Name = "Txt_0204"
        Me.Txt_0204.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0204.TabIndex = 3
        '
        'Txt_0202
        '
        Me.Txt_0202.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0202.Location = New System.Drawing.Point(162, 444)
        Me.Txt_0202.Name = "Txt_0202"
        Me.Txt_0202.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0202.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(18, 498)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(323, 15)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "基盤の減衰定数                         （標準：0.000）"
        '
        'Gpb_0200
        '
        Me.Gpb_0200.Controls.Add(Me.Panel1)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0210)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0209)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0208)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0207)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0206)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0205)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0204)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0203)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0202)
        Me.Gpb_0200.Controls.Add(Me.Lbl_0201)
        Me.Gpb_0200.Controls.Add(Me.Label27)
        Me.Gpb_0200.Controls.Add(Me.Label26)
        Me.Gpb_0200.Controls.Add(Me.Label23)
        Me.Gpb_0200.Location = New System.Drawing.Point(522, 324)
        Me.Gpb_0200.Name = "Gpb_0200"
        Me.Gpb_0200.Size = New System.Drawing.Size(390, 222)
        Me.Gpb_0200.TabIndex = 43
        Me.Gpb_0200.TabStop = False
        Me.Gpb_0200.Text = "材料特性（番号指定）"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Location = New System.Drawing.Point(12, 174)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(366, 30)
        Me.Panel1.TabIndex = 43
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(6, 6)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(217, 15)
        Me.Label44.TabIndex = 32
        Me.Label44.Text = "0～2：港湾の施設の技術上の基準"
        '
        'Lbl_0210
        '
        Me.Lbl_0210.AutoSize = True
        Me.Lbl_0210.Location = New System.Drawing.Point(210, 144)
        Me.Lbl_0210.Name = "Lbl_0210"
        Me.Lbl_0210.Size = New System.Drawing.Size(103, 15)
        Me.Lbl_0210.TabIndex = 42
        Me.Lbl_0210.Text = "12：オリジナル10"
        '
        'Lbl_0209
        '
        Me.Lbl_0209.AutoSize = True
        Me.Lbl_0209.Location = New System.Drawing.Point(210, 126)
        Me.Lbl_0209.Name = "Lbl_0209"
        Me.Lbl_0209.Size = New System.Drawing.Size(95, 15)
        Me.Lbl_0209.TabIndex = 41
        Me.Lbl_0209.Text = "11：オリジナル9"
        '
        'Lbl_0208
        '
        Me.Lbl_0208.AutoSize = True
        Me.Lbl_0208.Location = New System.Drawing.Point(210, 108)
        Me.Lbl_0208.Name = "Lbl_0208"
        Me.Lbl_0208.Size = New System.Drawing.Size(95, 15)
        Me.Lbl_0208.TabIndex = 40
        Me.Lbl_0208.Text = "10：オリジナル8"
        '
        'Lbl_0207
        '
        Me.Lbl_0207.AutoSize = True
        Me.Lbl_0207.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0207.Name = "Lbl_0207"
        Me.Lbl_0207.Size = New System.Drawing.Size(87, 15)
        Me.Lbl_0207.TabIndex = 39
        Me.Lbl_0207.Text = "9：オリジナル7"
        '
        'Lbl_0206
        '
        Me.Lbl_0206.AutoSize = True
        Me.Lbl_0206.Location = New System.Drawing.Point(216, 72)
        Me.Lbl_0206.Name = "Lbl_0206"
        Me.Lbl_0206.Size = New System.Drawing.Size(87, 15)
        Me.Lbl_0206.TabIndex = 38
        Me.Lbl_0206.Text = "8：オリジナル6"
        '
        'Lbl_0205
        '
        Me.Lbl_0205.AutoSize = True
        Me.Lbl_0205.Location = New System.Drawing.Point(18, 144)
        Me.Lbl_0205.Name = "Lbl_0205"
        Me.Lbl_0205.Size = New System.Drawing.Size(87, 15)
        Me.Lbl_0205.TabIndex = 37
        Me.Lbl_0205.Text = "7：オリジナル5"
        '
        'Lbl_0204
        '
        Me.Lbl_0204.AutoSize = True
        Me.Lbl_0204.Location = New System.Drawing.Point(18, 126)
        Me.Lbl_0204.Name = "Lbl_0204"
        Me.Lbl_0204.Size = New System.Drawing.Size(87, 15)
        Me.Lbl_0204.TabIndex = 36
        Me.Lbl_0204.Text = "6：オリジナル4"
        '
        'Lbl_0203
        '
        Me.Lbl_0203.AutoSize = True
        Me.Lbl_0203.Location = New System.Drawing.Point(18, 108)
        Me.Lbl_0203.Name = "Lbl_0203"
        Me.Lbl_0203.Size = New System.Drawing.Size(87, 15)
        Me.Lbl_0203.TabIndex = 35
        Me.Lbl_0203.Text = "5：オリジナル3"
        '
        'Lbl_0202
        '
        Me.Lbl_0202.AutoSize = True
        Me.Lbl_0202.Location = New System.Drawing.Point(18, 90)
        Me.Lbl_0202.Name = "Lbl_0202"
        Me.Lbl_0202.Size = New System.Drawing.Size(87, 15)
        Me.Lbl_0202.TabIndex = 34
        Me.Lbl_0202.Text = "4：オリジナル2"
        '
        'Lbl_0201
        '
        Me.Lbl_0201.AutoSize = True
        Me.Lbl_0201.Location = New System.Drawing.Point(18, 72)
        Me.Lbl_0201.Name = "Lbl_0201"
        Me.Lbl_0201.Size = New System.Drawing.Size(87, 15)
        Me.Lbl_0201.TabIndex = 33
        Me.Lbl_0201.Text = "3：オリジナル1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(18, 54)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(155, 15)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "2：塑性指数 IP=30以上"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(18, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(189, 15)
        Me.Label26.TabIndex = 31
        Me.Label26.Text = "1：塑性指数 IP=9.4～30未満"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(18, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(192, 15)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "0：塑性指数 IP=NP～9.4未満"
        '
        'Gpb_0201
        '
        Me.Gpb_0201.Controls.Add(Me.Panel3)
        Me.Gpb_0201.Controls.Add(Me.Label102)
        Me.Gpb_0201.Controls.Add(Me.Label103)
        Me.Gpb_0201.Controls.Add(Me.Label104)
        Me.Gpb_0201.Controls.Add(Me.Label105)
        Me.Gpb_0201.Controls.Add(Me.Label106)
        Me.Gpb_0201.Controls.Add(Me.Label107)
        Me.Gpb_0201.Controls.Add(Me.Label108)
        Me.Gpb_0201.Location = New System.Drawing.Point(522, 324)
        Me.Gpb_0201.Name = "Gpb_0201"
        Me.Gpb_0201.Size = New System.Drawing.Size(390, 222)
        Me.Gpb_0201.TabIndex = 44
        Me.Gpb_0201.TabStop = False
        Me.Gpb_0201.Text = "散乱減衰（番号指定）"
        Me.Gpb_0201.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Info
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label97)
        Me.Panel3.Controls.Add(Me.Label95)
        Me.Panel3.Location = New System.Drawing.Point(12, 156)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(366, 54)
        Me.Panel3.TabIndex = 43
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.Red
        Me.Label97.Location = New System.Drawing.Point(18, 30)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(320, 13)
        Me.Label97.TabIndex = 34
        Me.Label97.Text = "（日本建築学会構造系論文集、第460号、pp37-46,1994）"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.ForeColor = System.Drawing.Color.Red
        Me.Label95.Location = New System.Drawing.Point(6, 6)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(356, 15)
        Me.Label95.TabIndex = 32
        Me.Label95.Text = "福島・翠川が既往の研究を取りまとめて提案した減衰モデル"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(18, 126)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(192, 15)
        Me.Label102.TabIndex = 36
        Me.Label102.Text = "6：減衰モデル（堆積岩>100m）"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(18, 108)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(192, 15)
        Me.Label103.TabIndex = 35
        Me.Label103.Text = "5：減衰モデル（堆積岩<100m）"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(18, 90)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(119, 15)
        Me.Label104.TabIndex = 34
        Me.Label104.Text = "4：減衰モデル（礫）"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(18, 72)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(119, 15)
        Me.Label105.TabIndex = 33
        Me.Label105.Text = "3：減衰モデル（砂）"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(18, 54)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(139, 15)
        Me.Label106.TabIndex = 32
        Me.Label106.Text = "2：減衰モデル（シルト）"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(18, 36)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(134, 15)
        Me.Label107.TabIndex = 31
        Me.Label107.Text = "1：減衰モデル（粘土）"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(18, 18)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(47, 15)
        Me.Label108.TabIndex = 30
        Me.Label108.Text = "0：なし"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.PictureBox3)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Controls.Add(Me.Pic_減衰定数)
        Me.TabPage2.Controls.Add(Me.Pic_剛性比)
        Me.TabPage2.Controls.Add(Me.Pic_せん断ひずみ)
        Me.TabPage2.Controls.Add(Me.Pic_材料特性)
        Me.TabPage2.Controls.Add(Me.AeC_GRID4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(928, 550)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "任意の材料特性"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(900, 306)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(15, 76)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 38
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(336, 270)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(17, 146)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 36
        Me.PictureBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(576, 528)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 15)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "せん断ひずみ"
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox15.Controls.Add(Me.Panel4)
        Me.GroupBox15.Controls.Add(Me.Btn_0202)
        Me.GroupBox15.Controls.Add(Me.Btn_0201)
        Me.GroupBox15.Controls.Add(Me.Txt_0229)
        Me.GroupBox15.Controls.Add(Me.Opt_0210)
        Me.GroupBox15.Controls.Add(Me.Txt_0224)
        Me.GroupBox15.Controls.Add(Me.Opt_0205)
        Me.GroupBox15.Controls.Add(Me.Txt_0228)
        Me.GroupBox15.Controls.Add(Me.Txt_0227)
        Me.GroupBox15.Controls.Add(Me.Txt_0226)
        Me.GroupBox15.Controls.Add(Me.Txt_0225)
        Me.GroupBox15.Controls.Add(Me.Opt_0209)
        Me.GroupBox15.Controls.Add(Me.Opt_0207)
        Me.GroupBox15.Controls.Add(Me.Opt_0206)
        Me.GroupBox15.Controls.Add(Me.Opt_0208)
        Me.GroupBox15.Controls.Add(Me.Txt_0223)
        Me.GroupBox15.Controls.Add(Me.Txt_0222)
        Me.GroupBox15.Controls.Add(Me.Txt_0221)
        Me.GroupBox15.Controls.Add(Me.Txt_0220)
        Me.GroupBox15.Controls.Add(Me.Opt_0204)
        Me.GroupBox15.Controls.Add(Me.Opt_0202)
        Me.GroupBox15.Controls.Add(Me.Opt_0201)
        Me.GroupBox15.Controls.Add(Me.Opt_0203)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(906, 150)
        Me.GroupBox15.TabIndex = 2
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "任意の材料特性"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Info
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label90)
        Me.Panel4.Controls.Add(Me.Label91)
        Me.Panel4.Controls.Add(Me.Label92)
        Me.Panel4.Location = New System.Drawing.Point(510, 18)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(384, 120)
        Me.Panel4.TabIndex = 45
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.ForeColor = System.Drawing.Color.Red
        Me.Label90.Location = New System.Drawing.Point(6, 54)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(186, 15)
        Me.Label90.TabIndex = 34
        Me.Label90.Text = "数を設定します（Max=100点）"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.ForeColor = System.Drawing.Color.Red
        Me.Label91.Location = New System.Drawing.Point(6, 36)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(369, 15)
        Me.Label91.TabIndex = 33
        Me.Label91.Text = "任意の材料特性を選択して表形式でせん断剛性比と減衰定"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.ForeColor = System.Drawing.Color.Red
        Me.Label92.Location = New System.Drawing.Point(6, 6)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(198, 15)
        Me.Label92.TabIndex = 32
        Me.Label92.Text = "材料特性の名称変更ができます"
        '
        'Btn_0202
        '
        Me.Btn_0202.Location = New System.Drawing.Point(414, 60)
        Me.Btn_0202.Name = "Btn_0202"
        Me.Btn_0202.Size = New System.Drawing.Size(78, 36)
        Me.Btn_0202.TabIndex = 38
        Me.Btn_0202.Text = "読み込み"
        Me.Btn_0202.UseVisualStyleBackColor = True
        '
        'Btn_0201
        '
        Me.Btn_0201.Location = New System.Drawing.Point(414, 18)
        Me.Btn_0201.Name = "Btn_0201"
        Me.Btn_0201.Size = New System.Drawing.Size(78, 36)
        Me.Btn_0201.TabIndex = 37
        Me.Btn_0201.Text = "書き出し"
        Me.Btn_0201.UseVisualStyleBackColor = True
        '
        'Txt_0229
        '
        Me.Txt_0229.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0229.Location = New System.Drawing.Point(234, 114)
        Me.Txt_0229.Name = "Txt_0229"
        Me.Txt_0229.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0229.TabIndex = 36
        Me.Txt_0229.Text = "オリジナル10"
        '
        'Opt_0210
        '
        Me.Opt_0210.AutoSize = True
        Me.Opt_0210.Location = New System.Drawing.Point(216, 114)
        Me.Opt_0210.Name = "Opt_0210"
        Me.Opt_0210.Size = New System.Drawing.Size(57, 19)
        Me.Opt_0210.TabIndex = 35
        Me.Opt_0210.TabStop = True
        Me.Opt_0210.Text = "ダミー"
        Me.Opt_0210.UseVisualStyleBackColor = True
        '
        'Txt_0224
        '
        Me.Txt_0224.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0224.Location = New System.Drawing.Point(36, 114)
        Me.Txt_0224.Name = "Txt_0224"
        Me.Txt_0224.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0224.TabIndex = 34
        Me.Txt_0224.Text = "オリジナル5"
        '
        'Opt_0205
        '
        Me.Opt_0205.AutoSize = True
        Me.Opt_0205.Location = New System.Drawing.Point(18, 114)
        Me.Opt_0205.Name = "Opt_0205"
        Me.Opt_0205.Size = New System.Drawing.Size(57, 19)
        Me.Opt_0205.TabIndex = 33
        Me.Opt_0205.TabStop = True
        Me.Opt_0205.Text = "ダミー"
        Me.Opt_0205.UseVisualStyleBackColor = True
        '
        'Txt_0228
        '
        Me.Txt_0228.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0228.Location = New System.Drawing.Point(234, 90)
        Me.Txt_0228.Name = "Txt_0228"
        Me.Txt_0228.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0228.TabIndex = 32
        Me.Txt_0228.Text = "オリジナル9"
        '
        'Txt_0227
        '
        Me.Txt_0227.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0227.Location = New System.Drawing.Point(234, 66)
        Me.Txt_0227.Name = "Txt_0227"
        Me.Txt_0227.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0227.TabIndex = 31
        Me.Txt_0227.Text = "オリジナル8"
        '
        'Txt_0226
        '
        Me.Txt_0226.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0226.Location = New System.Drawing.Point(234, 42)
        Me.Txt_0226.Name = "Txt_0226"
        Me.Txt_0226.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0226.TabIndex = 30
        Me.Txt_0226.Text = "オリジナル7"
        '
        'Txt_0225
        '
        Me.Txt_0225.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0225.Location = New System.Drawing.Point(234, 18)
        Me.Txt_0225.Name = "Txt_0225"
        Me.Txt_0225.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0225.TabIndex = 29
        Me.Txt_0225.Text = "オリジナル6"
        '
        'Opt_0209
        '
        Me.Opt_0209.AutoSize = True
        Me.Opt_0209.Location = New System.Drawing.Point(216, 90)
        Me.Opt_0209.Name = "Opt_0209"
        Me.Opt_0209.Size = New System.Drawing.Size(57, 19)
        Me.Opt_0209.TabIndex = 28
        Me.Opt_0209.TabStop = True
        Me.Opt_0209.Text = "ダミー"
        Me.Opt_0209.UseVisualStyleBackColor = True
        '
        'Opt_0207
        '
        Me.Opt_0207.Location = New System.Drawing.Point(216, 42)
        Me.Opt_0207.Name = "Opt_0207"
        Me.Opt_0207.Size = New System.Drawing.Size(18, 19)
        Me.Opt_0207.TabIndex = 26
        Me.Opt_0207.TabStop = True
        Me.Opt_0207.Text = "ダミー"
        Me.Opt_0207.UseVisualStyleBackColor = True
        '
        'Opt_0206
        '
        Me.Opt_0206.Location = New System.Drawing.Point(216, 18)
        Me.Opt_0206.Name = "Opt_0206"
        Me.Opt_0206.Size = New System.Drawing.Size(18, 18)
        Me.Opt_0206.TabIndex = 25
        Me.Opt_0206.TabStop = True
        Me.Opt_0206.Text = "ダミー"
        Me.Opt_0206.UseVisualStyleBackColor = True
        '
        'Opt_0208
        '
        Me.Opt_0208.AutoSize = True
        Me.Opt_0208.Location = New System.Drawing.Point(216, 66)
        Me.Opt_0208.Name = "Opt_0208"
        Me.Opt_0208.Size = New System.Drawing.Size(57, 19)
        Me.Opt_0208.TabIndex = 27
        Me.Opt_0208.TabStop = True
        Me.Opt_0208.Text = "ダミー"
        Me.Opt_0208.UseVisualStyleBackColor = True
        '
        'Txt_0223
        '
        Me.Txt_0223.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0223.Location = New System.Drawing.Point(36, 90)
        Me.Txt_0223.Name = "Txt_0223"
        Me.Txt_0223.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0223.TabIndex = 24
        Me.Txt_0223.Text = "オリジナル4"
        '
        'Txt_0222
        '
        Me.Txt_0222.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0222.Location = New System.Drawing.Point(36, 66)
        Me.Txt_0222.Name = "Txt_0222"
        Me.Txt_0222.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0222.TabIndex = 23
        Me.Txt_0222.Text = "オリジナル3"
        '
        'Txt_0221
        '
        Me.Txt_0221.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0221.Location = New System.Drawing.Point(36, 42)
        Me.Txt_0221.Name = "Txt_0221"
        Me.Txt_0221.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0221.TabIndex = 22
        Me.Txt_0221.Text = "オリジナル2"
        '
        'Txt_0220
        '
        Me.Txt_0220.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0220.Location = New System.Drawing.Point(36, 18)
        Me.Txt_0220.Name = "Txt_0220"
        Me.Txt_0220.Size = New System.Drawing.Size(164, 22)
        Me.Txt_0220.TabIndex = 21
        Me.Txt_0220.Text = "オリジナル1"
        '
        'Opt_0204
        '
        Me.Opt_0204.AutoSize = True
        Me.Opt_0204.Location = New System.Drawing.Point(18, 90)
        Me.Opt_0204.Name = "Opt_0204"
        Me.Opt_0204.Size = New System.Drawing.Size(57, 19)
        Me.Opt_0204.TabIndex = 3
        Me.Opt_0204.TabStop = True
        Me.Opt_0204.Text = "ダミー"
        Me.Opt_0204.UseVisualStyleBackColor = True
        '
        'Opt_0202
        '
        Me.Opt_0202.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0202.Name = "Opt_0202"
        Me.Opt_0202.Size = New System.Drawing.Size(18, 19)
        Me.Opt_0202.TabIndex = 1
        Me.Opt_0202.TabStop = True
        Me.Opt_0202.Text = "ダミー"
        Me.Opt_0202.UseVisualStyleBackColor = True
        '
        'Opt_0201
        '
        Me.Opt_0201.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0201.Name = "Opt_0201"
        Me.Opt_0201.Size = New System.Drawing.Size(18, 18)
        Me.Opt_0201.TabIndex = 0
        Me.Opt_0201.TabStop = True
        Me.Opt_0201.Text = "ダミー"
        Me.Opt_0201.UseVisualStyleBackColor = True
        '
        'Opt_0203
        '
        Me.Opt_0203.AutoSize = True
        Me.Opt_0203.Location = New System.Drawing.Point(18, 66)
        Me.Opt_0203.Name = "Opt_0203"
        Me.Opt_0203.Size = New System.Drawing.Size(57, 19)
        Me.Opt_0203.TabIndex = 2
        Me.Opt_0203.TabStop = True
        Me.Opt_0203.Text = "ダミー"
        Me.Opt_0203.UseVisualStyleBackColor = True
        '
        'Pic_減衰定数
        '
        Me.Pic_減衰定数.Location = New System.Drawing.Point(876, 174)
        Me.Pic_減衰定数.Name = "Pic_減衰定数"
        Me.Pic_減衰定数.Size = New System.Drawing.Size(54, 330)
        Me.Pic_減衰定数.TabIndex = 34
        Me.Pic_減衰定数.TabStop = False
        '
        'Pic_剛性比
        '
        Me.Pic_剛性比.Location = New System.Drawing.Point(324, 174)
        Me.Pic_剛性比.Name = "Pic_剛性比"
        Me.Pic_剛性比.Size = New System.Drawing.Size(54, 330)
        Me.Pic_剛性比.TabIndex = 33
        Me.Pic_剛性比.TabStop = False
        '
        'Pic_せん断ひずみ
        '
        Me.Pic_せん断ひずみ.Location = New System.Drawing.Point(360, 504)
        Me.Pic_せん断ひずみ.Name = "Pic_せん断ひずみ"
        Me.Pic_せん断ひずみ.Size = New System.Drawing.Size(540, 36)
        Me.Pic_せん断ひずみ.TabIndex = 32
        Me.Pic_せん断ひずみ.TabStop = False
        '
        'Pic_材料特性
        '
        Me.Pic_材料特性.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_材料特性.Location = New System.Drawing.Point(378, 174)
        Me.Pic_材料特性.Name = "Pic_材料特性"
        Me.Pic_材料特性.Size = New System.Drawing.Size(498, 330)
        Me.Pic_材料特性.TabIndex = 31
        Me.Pic_材料特性.TabStop = False
        '
        'Tab_03
        '
        Me.Tab_03.Controls.Add(Me.TabPage3)
        Me.Tab_03.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_03.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_03.Location = New System.Drawing.Point(768, 420)
        Me.Tab_03.Name = "Tab_03"
        Me.Tab_03.SelectedIndex = 0
        Me.Tab_03.Size = New System.Drawing.Size(936, 582)
        Me.Tab_03.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_03.TabIndex = 18
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.PictureBox6)
        Me.TabPage3.Controls.Add(Me.Label96)
        Me.TabPage3.Controls.Add(Me.Panel7)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.AeC_GRID5)
        Me.TabPage3.Controls.Add(Me.Label132)
        Me.TabPage3.Controls.Add(Me.Panel9)
        Me.TabPage3.Controls.Add(Me.Pic_0302)
        Me.TabPage3.Controls.Add(Me.Pic_0303)
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(928, 550)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "液状化条件"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.等価加速度
        Me.PictureBox6.Location = New System.Drawing.Point(529, 361)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(340, 101)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 48
        Me.PictureBox6.TabStop = False
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(528, 342)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(127, 15)
        Me.Label96.TabIndex = 47
        Me.Label96.Text = "等価加速度算定式"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Info
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label116)
        Me.Panel7.Location = New System.Drawing.Point(6, 102)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(492, 30)
        Me.Panel7.TabIndex = 43
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.ForeColor = System.Drawing.Color.Red
        Me.Label116.Location = New System.Drawing.Point(6, 6)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(363, 15)
        Me.Label116.TabIndex = 32
        Me.Label116.Text = "【深度】地盤条件で設定した地表面からの深度を入力します"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Opb_0301)
        Me.GroupBox9.Controls.Add(Me.Opb_0300)
        Me.GroupBox9.Controls.Add(Me.Txt_0300)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(492, 78)
        Me.GroupBox9.TabIndex = 44
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "等価N値を算出する有効上載圧を計算する際の地表面の設定"
        '
        'Opb_0301
        '
        Me.Opb_0301.AutoSize = True
        Me.Opb_0301.Location = New System.Drawing.Point(18, 42)
        Me.Opb_0301.Name = "Opb_0301"
        Me.Opb_0301.Size = New System.Drawing.Size(347, 19)
        Me.Opb_0301.TabIndex = 1
        Me.Opb_0301.TabStop = True
        Me.Opb_0301.Text = "地表面標高を指定する　　標準貫入試験地盤高（m）"
        Me.Opb_0301.UseVisualStyleBackColor = True
        '
        'Opb_0300
        '
        Me.Opb_0300.AutoSize = True
        Me.Opb_0300.Location = New System.Drawing.Point(18, 18)
        Me.Opb_0300.Name = "Opb_0300"
        Me.Opb_0300.Size = New System.Drawing.Size(260, 19)
        Me.Opb_0300.TabIndex = 0
        Me.Opb_0300.TabStop = True
        Me.Opb_0300.Text = "地盤条件で設定した地表面を使用する"
        Me.Opb_0300.UseVisualStyleBackColor = True
        '
        'Txt_0300
        '
        Me.Txt_0300.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0300.Location = New System.Drawing.Point(396, 42)
        Me.Txt_0300.Name = "Txt_0300"
        Me.Txt_0300.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0300.TabIndex = 9
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label131)
        Me.GroupBox12.Controls.Add(Me.Txt_0301)
        Me.GroupBox12.Controls.Add(Me.Panel6)
        Me.GroupBox12.Location = New System.Drawing.Point(528, 204)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(390, 126)
        Me.GroupBox12.TabIndex = 43
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "等価N値を算出する有効上載圧の補正"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(18, 18)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(240, 15)
        Me.Label131.TabIndex = 24
        Me.Label131.Text = "有効上載圧に加算する荷重（ｋN/m2）"
    End Sub

End Class
