Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Txt_0132.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0132.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0132.Name = "Txt_0132"
        Me.Txt_0132.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0132.TabIndex = 20
        Me.Txt_0132.Visible = False
        Me.Txt_0131.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0131.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0131.Name = "Txt_0131"
        Me.Txt_0131.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0131.TabIndex = 18
        Me.Gpb_セル式.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_セル式.Controls.Add(Me.Txt_0119)
        Me.Gpb_セル式.Controls.Add(Me.Label72)
        Me.Gpb_セル式.Controls.Add(Me.Txt_0123)
        Me.Gpb_セル式.Controls.Add(Me.Label73)
        Me.Gpb_セル式.Controls.Add(Me.Label74)
        Me.Gpb_セル式.Controls.Add(Me.Label75)
        Me.Gpb_セル式.Controls.Add(Me.Lbl_0109)
        Me.Gpb_セル式.Controls.Add(Me.Lbl_0108)
        Me.Gpb_セル式.Controls.Add(Me.Label78)
        Me.Gpb_セル式.Controls.Add(Me.Txt_0122)
        Me.Gpb_セル式.Controls.Add(Me.Txt_0121)
        Me.Gpb_セル式.Controls.Add(Me.Label85)
        Me.Gpb_セル式.Controls.Add(Me.Label86)
        Me.Gpb_セル式.Controls.Add(Me.Label87)
        Me.Gpb_セル式.Controls.Add(Me.Label88)
        Me.Gpb_セル式.Controls.Add(Me.Label89)
        Me.Gpb_セル式.Controls.Add(Me.Txt_0120)
        Me.Gpb_セル式.Controls.Add(Me.Txt_0118)
        Me.Gpb_セル式.Location = New System.Drawing.Point(270, 12)
        Me.Gpb_セル式.Name = "Gpb_セル式"
        Me.Gpb_セル式.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_セル式.TabIndex = 75
        Me.Gpb_セル式.TabStop = False
        Me.Gpb_セル式.Text = "構造物種別による条件"
        Me.Txt_0119.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0119.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0119.Name = "Txt_0119"
        Me.Txt_0119.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0119.TabIndex = 19
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(222, 162)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label72.Size = New System.Drawing.Size(14, 15)
        Me.Label72.TabIndex = 37
        Me.Label72.Text = "k"
        Me.Txt_0123.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0123.Location = New System.Drawing.Point(240, 156)
        Me.Txt_0123.Name = "Txt_0123"
        Me.Txt_0123.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0123.TabIndex = 36
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(18, 162)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label73.Size = New System.Drawing.Size(202, 15)
        Me.Label73.TabIndex = 35
        Me.Label73.Text = "横方向地盤反力係数（kN/m3）"
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(216, 138)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label74.Size = New System.Drawing.Size(21, 15)
        Me.Label74.TabIndex = 34
        Me.Label74.Text = "as"
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(216, 114)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label75.Size = New System.Drawing.Size(24, 15)
        Me.Label75.TabIndex = 33
        Me.Label75.Text = "Da"
        Me.Lbl_0109.AutoSize = True
        Me.Lbl_0109.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0109.Name = "Lbl_0109"
        Me.Lbl_0109.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0109.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0109.TabIndex = 32
        Me.Lbl_0109.Text = "Tu"
        Me.Lbl_0108.AutoSize = True
        Me.Lbl_0108.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0108.Name = "Lbl_0108"
        Me.Lbl_0108.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0108.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0108.TabIndex = 31
        Me.Lbl_0108.Text = "Tb"
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(216, 18)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label78.Size = New System.Drawing.Size(17, 15)
        Me.Label78.TabIndex = 29
        Me.Label78.Text = "H"
        Me.Txt_0122.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0122.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0122.Name = "Txt_0122"
        Me.Txt_0122.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0122.TabIndex = 27
        Me.Txt_0121.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0121.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0121.Name = "Txt_0121"
        Me.Txt_0121.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0121.TabIndex = 26
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(18, 138)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label85.Size = New System.Drawing.Size(161, 15)
        Me.Label85.TabIndex = 25
        Me.Label85.Text = "地盤改良による低減係数"
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(18, 114)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label86.Size = New System.Drawing.Size(151, 15)
        Me.Label86.TabIndex = 24
        Me.Label86.Text = "許容される変形量（cm）"
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(18, 90)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label87.Size = New System.Drawing.Size(192, 15)
        Me.Label87.TabIndex = 23
        Me.Label87.Text = "海底面下地盤の固有周期（s）"
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(18, 66)
        Me.Label88.Name = "Label88"
        Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label88.Size = New System.Drawing.Size(162, 15)
        Me.Label88.TabIndex = 22
        Me.Label88.Text = "背後地盤の固有周期（s）"
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(18, 18)
        Me.Label89.Name = "Label89"
        Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label89.Size = New System.Drawing.Size(64, 15)
        Me.Label89.TabIndex = 21
        Me.Label89.Text = "壁高（m）"
        Me.Txt_0120.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0120.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0120.Name = "Txt_0120"
        Me.Txt_0120.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0120.TabIndex = 20
        Me.Txt_0118.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0118.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0118.Name = "Txt_0118"
        Me.Txt_0118.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0118.TabIndex = 18
        Me.Gpb_重力式防波堤.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_重力式防波堤.Controls.Add(Me.Txt_0124)
        Me.Gpb_重力式防波堤.Controls.Add(Me.Lbl_gm0090)
        Me.Gpb_重力式防波堤.Controls.Add(Me.Chk_0103)
        Me.Gpb_重力式防波堤.Location = New System.Drawing.Point(270, 12)
        Me.Gpb_重力式防波堤.Name = "Gpb_重力式防波堤"
        Me.Gpb_重力式防波堤.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_重力式防波堤.TabIndex = 66
        Me.Gpb_重力式防波堤.TabStop = False
        Me.Gpb_重力式防波堤.Text = "構造物種別による条件"
        Me.Txt_0124.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0124.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0124.Name = "Txt_0124"
        Me.Txt_0124.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0124.TabIndex = 21
        Me.Lbl_gm0090.AutoSize = True
        Me.Lbl_gm0090.Location = New System.Drawing.Point(18, 18)
        Me.Lbl_gm0090.Name = "Lbl_gm0090"
        Me.Lbl_gm0090.Size = New System.Drawing.Size(219, 15)
        Me.Lbl_gm0090.TabIndex = 14
        Me.Lbl_gm0090.Text = "残留変形量の目標値（cm） Dres_t"
        Me.Chk_0103.AutoSize = True
        Me.Chk_0103.Location = New System.Drawing.Point(18, 42)
        Me.Chk_0103.Name = "Chk_0103"
        Me.Chk_0103.Size = New System.Drawing.Size(158, 19)
        Me.Chk_0103.TabIndex = 24
        Me.Chk_0103.Text = "摩擦増大マットを使用"
        Me.Chk_0103.UseVisualStyleBackColor = True
        Me.Gpb_重力式係船岸.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_重力式係船岸.Controls.Add(Me.Label19)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Label18)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Lbl_0111)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Lbl_0110)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Label13)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Txt_0106)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Txt_0105)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Label12)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Label11)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Label9)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Label8)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Label7)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Txt_0104)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Txt_0103)
        Me.Gpb_重力式係船岸.Controls.Add(Me.Txt_0102)
        Me.Gpb_重力式係船岸.Location = New System.Drawing.Point(270, 12)
        Me.Gpb_重力式係船岸.Name = "Gpb_重力式係船岸"
        Me.Gpb_重力式係船岸.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_重力式係船岸.TabIndex = 64
        Me.Gpb_重力式係船岸.TabStop = False
        Me.Gpb_重力式係船岸.Text = "構造物種別による条件"
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(216, 138)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label19.Size = New System.Drawing.Size(21, 15)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "as"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(216, 114)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label18.Size = New System.Drawing.Size(24, 15)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Da"
        Me.Lbl_0111.AutoSize = True
        Me.Lbl_0111.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0111.Name = "Lbl_0111"
        Me.Lbl_0111.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0111.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0111.TabIndex = 32
        Me.Lbl_0111.Text = "Tu"
        Me.Lbl_0110.AutoSize = True
        Me.Lbl_0110.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0110.Name = "Lbl_0110"
        Me.Lbl_0110.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0110.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0110.TabIndex = 31
        Me.Lbl_0110.Text = "Tb"
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(216, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(17, 15)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "H"
        Me.Txt_0106.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0106.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0106.Name = "Txt_0106"
        Me.Txt_0106.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0106.TabIndex = 27
        Me.Txt_0105.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0105.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0105.Name = "Txt_0105"
        Me.Txt_0105.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0105.TabIndex = 26
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label12.Size = New System.Drawing.Size(161, 15)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "地盤改良による低減係数"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 114)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(151, 15)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "許容される変形量（cm）"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(193, 15)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "ケーソン下地盤の固有周期（s）"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(162, 15)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "背後地盤の固有周期（s）"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(64, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "壁高（m）"
        Me.Txt_0104.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0104.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0104.Name = "Txt_0104"
        Me.Txt_0104.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0104.TabIndex = 20
        Me.Txt_0103.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0103.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0103.Name = "Txt_0103"
        Me.Txt_0103.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0103.TabIndex = 19
        Me.Txt_0102.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0102.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0102.Name = "Txt_0102"
        Me.Txt_0102.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0102.TabIndex = 18
        Me.Gpb_自立S型.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_自立S型.Controls.Add(Me.Label60)
        Me.Gpb_自立S型.Controls.Add(Me.Txt_0130)
        Me.Gpb_自立S型.Controls.Add(Me.Label61)
        Me.Gpb_自立S型.Controls.Add(Me.Label62)
        Me.Gpb_自立S型.Controls.Add(Me.Label63)
        Me.Gpb_自立S型.Controls.Add(Me.Lbl_0113)
        Me.Gpb_自立S型.Controls.Add(Me.Lbl_0112)
        Me.Gpb_自立S型.Controls.Add(Me.Label66)
        Me.Gpb_自立S型.Controls.Add(Me.Txt_0129)
        Me.Gpb_自立S型.Controls.Add(Me.Txt_0128)
        Me.Gpb_自立S型.Controls.Add(Me.Label67)
        Me.Gpb_自立S型.Controls.Add(Me.Label68)
        Me.Gpb_自立S型.Controls.Add(Me.Label69)
        Me.Gpb_自立S型.Controls.Add(Me.Label70)
        Me.Gpb_自立S型.Controls.Add(Me.Label71)
        Me.Gpb_自立S型.Controls.Add(Me.Txt_0127)
        Me.Gpb_自立S型.Controls.Add(Me.Txt_0126)
        Me.Gpb_自立S型.Controls.Add(Me.Txt_0125)
        Me.Gpb_自立S型.Location = New System.Drawing.Point(270, 12)
        Me.Gpb_自立S型.Name = "Gpb_自立S型"
        Me.Gpb_自立S型.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_自立S型.TabIndex = 74
        Me.Gpb_自立S型.TabStop = False
        Me.Gpb_自立S型.Text = "構造物種別による条件"
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(222, 162)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label60.Size = New System.Drawing.Size(14, 15)
        Me.Label60.TabIndex = 37
        Me.Label60.Text = "k"
        Me.Txt_0130.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0130.Location = New System.Drawing.Point(240, 156)
        Me.Txt_0130.Name = "Txt_0130"
        Me.Txt_0130.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0130.TabIndex = 36
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(18, 162)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label61.Size = New System.Drawing.Size(195, 15)
        Me.Label61.TabIndex = 35
        Me.Label61.Text = "地盤の横抵抗定数（kN/m3.5）"
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(216, 138)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label62.Size = New System.Drawing.Size(21, 15)
        Me.Label62.TabIndex = 34
        Me.Label62.Text = "as"
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(216, 114)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label63.Size = New System.Drawing.Size(24, 15)
        Me.Label63.TabIndex = 33
        Me.Label63.Text = "Da"
        Me.Lbl_0113.AutoSize = True
        Me.Lbl_0113.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0113.Name = "Lbl_0113"
        Me.Lbl_0113.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0113.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0113.TabIndex = 32
        Me.Lbl_0113.Text = "Tu"
        Me.Lbl_0112.AutoSize = True
        Me.Lbl_0112.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0112.Name = "Lbl_0112"
        Me.Lbl_0112.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0112.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0112.TabIndex = 31
        Me.Lbl_0112.Text = "Tb"
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(216, 18)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label66.Size = New System.Drawing.Size(17, 15)
        Me.Label66.TabIndex = 29
        Me.Label66.Text = "H"
        Me.Txt_0129.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0129.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0129.Name = "Txt_0129"
        Me.Txt_0129.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0129.TabIndex = 27
        Me.Txt_0128.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0128.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0128.Name = "Txt_0128"
        Me.Txt_0128.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0128.TabIndex = 26
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(18, 138)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label67.Size = New System.Drawing.Size(161, 15)
        Me.Label67.TabIndex = 25
        Me.Label67.Text = "地盤改良による低減係数"
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(18, 114)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label68.Size = New System.Drawing.Size(151, 15)
        Me.Label68.TabIndex = 24
        Me.Label68.Text = "許容される変形量（cm）"
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(18, 90)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label69.Size = New System.Drawing.Size(192, 15)
        Me.Label69.TabIndex = 23
        Me.Label69.Text = "海底面下地盤の固有周期（s）"
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(18, 66)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label70.Size = New System.Drawing.Size(162, 15)
        Me.Label70.TabIndex = 22
        Me.Label70.Text = "背後地盤の固有周期（s）"
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(18, 18)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label71.Size = New System.Drawing.Size(64, 15)
        Me.Label71.TabIndex = 21
        Me.Label71.Text = "壁高（m）"
        Me.Txt_0127.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0127.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0127.Name = "Txt_0127"
        Me.Txt_0127.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0127.TabIndex = 20
        Me.Txt_0126.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0126.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0126.Name = "Txt_0126"
        Me.Txt_0126.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0126.TabIndex = 19
        Me.Txt_0125.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0125.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0125.Name = "Txt_0125"
        Me.Txt_0125.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0125.TabIndex = 18
        Me.Gpb_控え矢板.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_控え矢板.Controls.Add(Me.Label14)
        Me.Gpb_控え矢板.Controls.Add(Me.Label20)
        Me.Gpb_控え矢板.Controls.Add(Me.Lbl_0115)
        Me.Gpb_控え矢板.Controls.Add(Me.Lbl_0114)
        Me.Gpb_控え矢板.Controls.Add(Me.Label40)
        Me.Gpb_控え矢板.Controls.Add(Me.Txt_0111)
        Me.Gpb_控え矢板.Controls.Add(Me.Txt_0110)
        Me.Gpb_控え矢板.Controls.Add(Me.Label41)
        Me.Gpb_控え矢板.Controls.Add(Me.Label42)
        Me.Gpb_控え矢板.Controls.Add(Me.Label43)
        Me.Gpb_控え矢板.Controls.Add(Me.Label46)
        Me.Gpb_控え矢板.Controls.Add(Me.Label47)
        Me.Gpb_控え矢板.Controls.Add(Me.Txt_0109)
        Me.Gpb_控え矢板.Controls.Add(Me.Txt_0108)
        Me.Gpb_控え矢板.Controls.Add(Me.Txt_0107)
        Me.Gpb_控え矢板.Location = New System.Drawing.Point(270, 12)
        Me.Gpb_控え矢板.Name = "Gpb_控え矢板"
        Me.Gpb_控え矢板.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_控え矢板.TabIndex = 72
        Me.Gpb_控え矢板.TabStop = False
        Me.Gpb_控え矢板.Text = "構造物種別による条件"
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(216, 138)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label14.Size = New System.Drawing.Size(21, 15)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "as"
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(216, 114)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label20.Size = New System.Drawing.Size(24, 15)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Da"
        Me.Lbl_0115.AutoSize = True
        Me.Lbl_0115.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0115.Name = "Lbl_0115"
        Me.Lbl_0115.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0115.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0115.TabIndex = 32
        Me.Lbl_0115.Text = "Tu"
        Me.Lbl_0114.AutoSize = True
        Me.Lbl_0114.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0114.Name = "Lbl_0114"
        Me.Lbl_0114.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0114.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0114.TabIndex = 31
        Me.Lbl_0114.Text = "Tb"
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(216, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label40.Size = New System.Drawing.Size(17, 15)
        Me.Label40.TabIndex = 29
        Me.Label40.Text = "H"
        Me.Txt_0111.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0111.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0111.Name = "Txt_0111"
        Me.Txt_0111.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0111.TabIndex = 27
        Me.Txt_0110.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0110.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0110.Name = "Txt_0110"
        Me.Txt_0110.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0110.TabIndex = 26
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(18, 138)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label41.Size = New System.Drawing.Size(161, 15)
        Me.Label41.TabIndex = 25
        Me.Label41.Text = "地盤改良による低減係数"
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(18, 114)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label42.Size = New System.Drawing.Size(151, 15)
        Me.Label42.TabIndex = 24
        Me.Label42.Text = "許容される変形量（cm）"
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(18, 90)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label43.Size = New System.Drawing.Size(192, 15)
        Me.Label43.TabIndex = 23
        Me.Label43.Text = "海底面下地盤の固有周期（s）"
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(18, 66)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label46.Size = New System.Drawing.Size(162, 15)
        Me.Label46.TabIndex = 22
        Me.Label46.Text = "背後地盤の固有周期（s）"
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(18, 18)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label47.Size = New System.Drawing.Size(64, 15)
        Me.Label47.TabIndex = 21
        Me.Label47.Text = "壁高（m）"
        Me.Txt_0109.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0109.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0109.Name = "Txt_0109"
        Me.Txt_0109.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0109.TabIndex = 20
        Me.Txt_0108.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0108.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0108.Name = "Txt_0108"
        Me.Txt_0108.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0108.TabIndex = 19
        Me.Txt_0107.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0107.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0107.Name = "Txt_0107"
        Me.Txt_0107.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0107.TabIndex = 18
        Me.Gpb_自立C型.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_自立C型.Controls.Add(Me.Label59)
        Me.Gpb_自立C型.Controls.Add(Me.Txt_0117)
        Me.Gpb_自立C型.Controls.Add(Me.Label58)
        Me.Gpb_自立C型.Controls.Add(Me.Label48)
        Me.Gpb_自立C型.Controls.Add(Me.Label49)
        Me.Gpb_自立C型.Controls.Add(Me.Lbl_0107)
        Me.Gpb_自立C型.Controls.Add(Me.Lbl_0106)
        Me.Gpb_自立C型.Controls.Add(Me.Label52)
        Me.Gpb_自立C型.Controls.Add(Me.Txt_0116)
        Me.Gpb_自立C型.Controls.Add(Me.Txt_0115)
        Me.Gpb_自立C型.Controls.Add(Me.Label53)
        Me.Gpb_自立C型.Controls.Add(Me.Label54)
        Me.Gpb_自立C型.Controls.Add(Me.Label55)
        Me.Gpb_自立C型.Controls.Add(Me.Label56)
        Me.Gpb_自立C型.Controls.Add(Me.Label57)
        Me.Gpb_自立C型.Controls.Add(Me.Txt_0114)
        Me.Gpb_自立C型.Controls.Add(Me.Txt_0113)
        Me.Gpb_自立C型.Controls.Add(Me.Txt_0112)
        Me.Gpb_自立C型.Location = New System.Drawing.Point(270, 12)
        Me.Gpb_自立C型.Name = "Gpb_自立C型"
        Me.Gpb_自立C型.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_自立C型.TabIndex = 73
        Me.Gpb_自立C型.TabStop = False
        Me.Gpb_自立C型.Text = "構造物種別による条件"
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(222, 162)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label59.Size = New System.Drawing.Size(14, 15)
        Me.Label59.TabIndex = 37
        Me.Label59.Text = "k"
        Me.Txt_0117.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0117.Location = New System.Drawing.Point(240, 156)
        Me.Txt_0117.Name = "Txt_0117"
        Me.Txt_0117.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0117.TabIndex = 36
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(18, 162)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label58.Size = New System.Drawing.Size(195, 15)
        Me.Label58.TabIndex = 35
        Me.Label58.Text = "地盤の横抵抗定数（kN/m2.5）"
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(216, 138)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label48.Size = New System.Drawing.Size(21, 15)
        Me.Label48.TabIndex = 34
        Me.Label48.Text = "as"
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(216, 114)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label49.Size = New System.Drawing.Size(24, 15)
        Me.Label49.TabIndex = 33
        Me.Label49.Text = "Da"
        Me.Lbl_0107.AutoSize = True
        Me.Lbl_0107.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0107.Name = "Lbl_0107"
        Me.Lbl_0107.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0107.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0107.TabIndex = 32
        Me.Lbl_0107.Text = "Tu"
        Me.Lbl_0106.AutoSize = True
        Me.Lbl_0106.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0106.Name = "Lbl_0106"
        Me.Lbl_0106.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0106.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0106.TabIndex = 31
        Me.Lbl_0106.Text = "Tb"
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(216, 18)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label52.Size = New System.Drawing.Size(17, 15)
        Me.Label52.TabIndex = 29
        Me.Label52.Text = "H"
        Me.Txt_0116.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0116.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0116.Name = "Txt_0116"
        Me.Txt_0116.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0116.TabIndex = 27
        Me.Txt_0115.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0115.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0115.Name = "Txt_0115"
        Me.Txt_0115.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0115.TabIndex = 26
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(18, 138)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label53.Size = New System.Drawing.Size(161, 15)
        Me.Label53.TabIndex = 25
        Me.Label53.Text = "地盤改良による低減係数"
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(18, 114)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label54.Size = New System.Drawing.Size(151, 15)
        Me.Label54.TabIndex = 24
        Me.Label54.Text = "許容される変形量（cm）"
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(18, 90)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label55.Size = New System.Drawing.Size(192, 15)
        Me.Label55.TabIndex = 23
        Me.Label55.Text = "海底面下地盤の固有周期（s）"
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(18, 66)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label56.Size = New System.Drawing.Size(162, 15)
        Me.Label56.TabIndex = 22
        Me.Label56.Text = "背後地盤の固有周期（s）"
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(18, 18)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label57.Size = New System.Drawing.Size(64, 15)
        Me.Label57.TabIndex = 21
        Me.Label57.Text = "壁高（m）"
        Me.Txt_0114.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0114.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0114.Name = "Txt_0114"
        Me.Txt_0114.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0114.TabIndex = 20
        Me.Txt_0113.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0113.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0113.Name = "Txt_0113"
        Me.Txt_0113.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0113.TabIndex = 19
        Me.Txt_0112.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0112.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0112.Name = "Txt_0112"
        Me.Txt_0112.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0112.TabIndex = 18
        Me.TabPage6.BackColor = System.Drawing.Color.Transparent
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.PictureBox4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 28)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(928, 550)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "地盤の固有周期"
        Me.GroupBox6.Controls.Add(Me.Btn_0106)
        Me.GroupBox6.Controls.Add(Me.AeC_GRID2)
        Me.GroupBox6.Location = New System.Drawing.Point(306, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(288, 324)
        Me.GroupBox6.TabIndex = 43
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "海底面下の地盤条件"
        Me.Btn_0106.Location = New System.Drawing.Point(30, 282)
        Me.Btn_0106.Name = "Btn_0106"
        Me.Btn_0106.Size = New System.Drawing.Size(222, 30)
        Me.Btn_0106.TabIndex = 44
        Me.Btn_0106.Text = "地盤条件を呼出して上書き"
        Me.Btn_0106.UseVisualStyleBackColor = True
        Me.GroupBox5.Controls.Add(Me.Btn_0105)
        Me.GroupBox5.Controls.Add(Me.AeC_GRID1)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(288, 324)
        Me.GroupBox5.TabIndex = 42
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "海底面下の地盤条件"
        Me.Btn_0105.Location = New System.Drawing.Point(30, 282)
        Me.Btn_0105.Name = "Btn_0105"
        Me.Btn_0105.Size = New System.Drawing.Size(222, 30)
        Me.Btn_0105.TabIndex = 43
        Me.Btn_0105.Text = "地盤条件を呼出して上書き"
        Me.Btn_0105.UseVisualStyleBackColor = True
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(6, 348)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(465, 150)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 44
        Me.PictureBox4.TabStop = False
        Me.Button4.Location = New System.Drawing.Point(864, 42)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 30)
        Me.Button4.TabIndex = 30
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        Me.Button5.Location = New System.Drawing.Point(930, 36)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 36)
        Me.Button5.TabIndex = 31
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(648, 48)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(108, 19)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "フィルター検証"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        Me.AeC_GRID2.AEC_Cell_Col_Flg = True
        Me.AeC_GRID2.AEC_Cell_EditFlg = True
        Me.AeC_GRID2.AEC_Cell_MAX_Value = CType(0, Short)
        Me.AeC_GRID2.AEC_Cell_MIN_Value = CType(0, Short)
        Me.AeC_GRID2.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID2.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID2.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID2.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID2.AEC_EnterFlg = False
        Me.AeC_GRID2.AEC_GridName = ""
        Me.AeC_GRID2.AEC_Gyo_CFlg = False
        Me.AeC_GRID2.AEC_Gyo_Nmax = CType(0, Short)
        Me.AeC_GRID2.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID2.AEC_HelpMsgFlag = False
        Me.AeC_GRID2.Aec_Img_Click_Flg = True
        Me.AeC_GRID2.AEC_Img_Enb_Change = CType(0, Short)
        Me.AeC_GRID2.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID2.AEC_LeaveEv_Flg = CType(0, Short)
        Me.AeC_GRID2.AEC_LineMenuFlag = False
        Me.AeC_GRID2.AEC_LineNoFlag = False
        Me.AeC_GRID2.AEC_ReadOnly_Flg = False
        Me.AeC_GRID2.AEC_RowCount = CType(0, Short)
        Me.AeC_GRID2.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID2.AEC_Txt_Enb_Change = CType(0, Short)
        Me.AeC_GRID2.AllowUserToAddRows = False
        Me.AeC_GRID2.AllowUserToDeleteRows = False
        Me.AeC_GRID2.AllowUserToResizeColumns = False
        Me.AeC_GRID2.AllowUserToResizeRows = False
        Me.AeC_GRID2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.AeC_GRID2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID2.DefaultCellStyle = DataGridViewCellStyle2
        Me.AeC_GRID2.Location = New System.Drawing.Point(18, 30)
        Me.AeC_GRID2.Name = "AeC_GRID2"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID2.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.AeC_GRID2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AeC_GRID2.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.AeC_GRID2.RowTemplate.Height = 18
        Me.AeC_GRID2.ShowCellToolTips = False
        Me.AeC_GRID2.Size = New System.Drawing.Size(246, 240)
        Me.AeC_GRID2.TabIndex = 43
        Me.AeC_GRID1.AEC_Cell_Col_Flg = True
        Me.AeC_GRID1.AEC_Cell_EditFlg = True
        Me.AeC_GRID1.AEC_Cell_MAX_Value = CType(0, Short)
        Me.AeC_GRID1.AEC_Cell_MIN_Value = CType(0, Short)
        Me.AeC_GRID1.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID1.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID1.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID1.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID1.AEC_EnterFlg = False
        Me.AeC_GRID1.AEC_GridName = ""
        Me.AeC_GRID1.AEC_Gyo_CFlg = False
        Me.AeC_GRID1.AEC_Gyo_Nmax = CType(0, Short)
        Me.AeC_GRID1.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID1.AEC_HelpMsgFlag = False
        Me.AeC_GRID1.Aec_Img_Click_Flg = True
        Me.AeC_GRID1.AEC_Img_Enb_Change = CType(0, Short)
        Me.AeC_GRID1.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID1.AEC_LeaveEv_Flg = CType(0, Short)
        Me.AeC_GRID1.AEC_LineMenuFlag = False
        Me.AeC_GRID1.AEC_LineNoFlag = False
        Me.AeC_GRID1.AEC_ReadOnly_Flg = False
        Me.AeC_GRID1.AEC_RowCount = CType(0, Short)
        Me.AeC_GRID1.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID1.AEC_Txt_Enb_Change = CType(0, Short)
        Me.AeC_GRID1.AllowUserToAddRows = False
        Me.AeC_GRID1.AllowUserToDeleteRows = False
        Me.AeC_GRID1.AllowUserToResizeColumns = False
        Me.AeC_GRID1.AllowUserToResizeRows = False
        Me.AeC_GRID1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.AeC_GRID1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID1.DefaultCellStyle = DataGridViewCellStyle6
        Me.AeC_GRID1.Location = New System.Drawing.Point(18, 30)
        Me.AeC_GRID1.Name = "AeC_GRID1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID1.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.AeC_GRID1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AeC_GRID1.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.AeC_GRID1.RowTemplate.Height = 18
        Me.AeC_GRID1.ShowCellToolTips = False
        Me.AeC_GRID1.Size = New System.Drawing.Size(246, 240)
        Me.AeC_GRID1.TabIndex = 42
        Me.AeC_GRID6.AEC_Cell_Col_Flg = True
        Me.AeC_GRID6.AEC_Cell_EditFlg = True
        Me.AeC_GRID6.AEC_Cell_MAX_Value = CType(0, Short)
        Me.AeC_GRID6.AEC_Cell_MIN_Value = CType(0, Short)
        Me.AeC_GRID6.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID6.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID6.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID6.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID6.AEC_EnterFlg = False
        Me.AeC_GRID6.AEC_GridName = ""
        Me.AeC_GRID6.AEC_Gyo_CFlg = False
        Me.AeC_GRID6.AEC_Gyo_Nmax = CType(0, Short)
        Me.AeC_GRID6.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID6.AEC_HelpMsgFlag = False
        Me.AeC_GRID6.Aec_Img_Click_Flg = True
        Me.AeC_GRID6.AEC_Img_Enb_Change = CType(0, Short)
        Me.AeC_GRID6.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID6.AEC_LeaveEv_Flg = CType(0, Short)
        Me.AeC_GRID6.AEC_LineMenuFlag = False
        Me.AeC_GRID6.AEC_LineNoFlag = False
        Me.AeC_GRID6.AEC_ReadOnly_Flg = False
        Me.AeC_GRID6.AEC_RowCount = CType(0, Short)
        Me.AeC_GRID6.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID6.AEC_Txt_Enb_Change = CType(0, Short)
        Me.AeC_GRID6.AllowUserToAddRows = False
        Me.AeC_GRID6.AllowUserToDeleteRows = False
        Me.AeC_GRID6.AllowUserToResizeColumns = False
        Me.AeC_GRID6.AllowUserToResizeRows = False
        Me.AeC_GRID6.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.AeC_GRID6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID6.DefaultCellStyle = DataGridViewCellStyle10
        Me.AeC_GRID6.Location = New System.Drawing.Point(17, 11)
        Me.AeC_GRID6.Name = "AeC_GRID6"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID6.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.AeC_GRID6.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AeC_GRID6.RowTemplate.Height = 18
        Me.AeC_GRID6.ShowCellToolTips = False
        Me.AeC_GRID6.Size = New System.Drawing.Size(384, 420)
        Me.AeC_GRID6.TabIndex = 46
        Me.AeC_GRID7.AEC_Cell_Col_Flg = True
        Me.AeC_GRID7.AEC_Cell_EditFlg = True
        Me.AeC_GRID7.AEC_Cell_MAX_Value = CType(0, Short)
        Me.AeC_GRID7.AEC_Cell_MIN_Value = CType(0, Short)
        Me.AeC_GRID7.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID7.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID7.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID7.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID7.AEC_EnterFlg = False
        Me.AeC_GRID7.AEC_GridName = ""
        Me.AeC_GRID7.AEC_Gyo_CFlg = False
        Me.AeC_GRID7.AEC_Gyo_Nmax = CType(0, Short)
        Me.AeC_GRID7.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID7.AEC_HelpMsgFlag = False
        Me.AeC_GRID7.Aec_Img_Click_Flg = True
        Me.AeC_GRID7.AEC_Img_Enb_Change = CType(0, Short)
        Me.AeC_GRID7.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID7.AEC_LeaveEv_Flg = CType(0, Short)
        Me.AeC_GRID7.AEC_LineMenuFlag = False
        Me.AeC_GRID7.AEC_LineNoFlag = False
        Me.AeC_GRID7.AEC_ReadOnly_Flg = False
        Me.AeC_GRID7.AEC_RowCount = CType(0, Short)
        Me.AeC_GRID7.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID7.AEC_Txt_Enb_Change = CType(0, Short)
        Me.AeC_GRID7.AllowUserToAddRows = False
        Me.AeC_GRID7.AllowUserToDeleteRows = False
        Me.AeC_GRID7.AllowUserToResizeColumns = False
        Me.AeC_GRID7.AllowUserToResizeRows = False
        Me.AeC_GRID7.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
    End Sub
End Class
