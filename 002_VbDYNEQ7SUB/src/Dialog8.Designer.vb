Partial Class Dialog8
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog8))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Tab_01 = New System.Windows.Forms.TabControl()
        Me.Tab_P001 = New System.Windows.Forms.TabPage()
        Me.Pic_漁港控え直杭3 = New System.Windows.Forms.PictureBox()
        Me.Pic_漁港控え直杭2 = New System.Windows.Forms.PictureBox()
        Me.Chk_0104 = New System.Windows.Forms.CheckBox()
        Me.Lbl_0103 = New System.Windows.Forms.Label()
        Me.Lbl_0105 = New System.Windows.Forms.Label()
        Me.Lbl_0104 = New System.Windows.Forms.Label()
        Me.Gpb_漁港 = New System.Windows.Forms.GroupBox()
        Me.Opt_0111 = New System.Windows.Forms.RadioButton()
        Me.Opt_0110 = New System.Windows.Forms.RadioButton()
        Me.Pic_二重矢板3 = New System.Windows.Forms.PictureBox()
        Me.Pic_二重矢板2 = New System.Windows.Forms.PictureBox()
        Me.Pic_自立矢板3 = New System.Windows.Forms.PictureBox()
        Me.Pic_自立矢板2 = New System.Windows.Forms.PictureBox()
        Me.Pic_控え組杭3 = New System.Windows.Forms.PictureBox()
        Me.Pic_控え組杭2 = New System.Windows.Forms.PictureBox()
        Me.Pic_控え直杭3 = New System.Windows.Forms.PictureBox()
        Me.Pic_控え直杭2 = New System.Windows.Forms.PictureBox()
        Me.Pic_係船岸3 = New System.Windows.Forms.PictureBox()
        Me.Pic_係船岸2 = New System.Windows.Forms.PictureBox()
        Me.Pic_防波堤 = New System.Windows.Forms.PictureBox()
        Me.Pic_セル式2 = New System.Windows.Forms.PictureBox()
        Me.Pic_セル式3 = New System.Windows.Forms.PictureBox()
        Me.Pic_防波堤マット無 = New System.Windows.Forms.PictureBox()
        Me.Gpb_港湾 = New System.Windows.Forms.GroupBox()
        Me.Cmb_0100 = New System.Windows.Forms.ComboBox()
        Me.Pic_漁港係船岸 = New System.Windows.Forms.PictureBox()
        Me.Pic_漁港 = New System.Windows.Forms.PictureBox()
        Me.Pic_二重矢板1 = New System.Windows.Forms.PictureBox()
        Me.Pic_自立矢板1 = New System.Windows.Forms.PictureBox()
        Me.Gpb_重力式防波堤 = New System.Windows.Forms.GroupBox()
        Me.Txt_0124 = New System.Windows.Forms.TextBox()
        Me.Lbl_gm0090 = New System.Windows.Forms.Label()
        Me.Chk_0103 = New System.Windows.Forms.CheckBox()
        Me.Gpb_重力式係船岸 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Lbl_0111 = New System.Windows.Forms.Label()
        Me.Lbl_0110 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Txt_0106 = New System.Windows.Forms.TextBox()
        Me.Txt_0105 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_0104 = New System.Windows.Forms.TextBox()
        Me.Txt_0103 = New System.Windows.Forms.TextBox()
        Me.Txt_0102 = New System.Windows.Forms.TextBox()
        Me.Gpb_自立S型 = New System.Windows.Forms.GroupBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Txt_0130 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Lbl_0113 = New System.Windows.Forms.Label()
        Me.Lbl_0112 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Txt_0129 = New System.Windows.Forms.TextBox()
        Me.Txt_0128 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Txt_0127 = New System.Windows.Forms.TextBox()
        Me.Txt_0126 = New System.Windows.Forms.TextBox()
        Me.Txt_0125 = New System.Windows.Forms.TextBox()
        Me.Gpb_控え矢板 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Lbl_0115 = New System.Windows.Forms.Label()
        Me.Lbl_0114 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Txt_0111 = New System.Windows.Forms.TextBox()
        Me.Txt_0110 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Txt_0109 = New System.Windows.Forms.TextBox()
        Me.Txt_0108 = New System.Windows.Forms.TextBox()
        Me.Txt_0107 = New System.Windows.Forms.TextBox()
        Me.Gpb_自立C型 = New System.Windows.Forms.GroupBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Txt_0117 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Lbl_0107 = New System.Windows.Forms.Label()
        Me.Lbl_0106 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Txt_0116 = New System.Windows.Forms.TextBox()
        Me.Txt_0115 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Txt_0114 = New System.Windows.Forms.TextBox()
        Me.Txt_0113 = New System.Windows.Forms.TextBox()
        Me.Txt_0112 = New System.Windows.Forms.TextBox()
        Me.Gpb_横桟橋 = New System.Windows.Forms.GroupBox()
        Me.Txt_0137 = New System.Windows.Forms.TextBox()
        Me.Txt_0135 = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Txt_0134 = New System.Windows.Forms.TextBox()
        Me.Txt_0133 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Txt_0132 = New System.Windows.Forms.TextBox()
        Me.Txt_0131 = New System.Windows.Forms.TextBox()
        Me.Gpb_セル式 = New System.Windows.Forms.GroupBox()
        Me.Txt_0119 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Txt_0123 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Lbl_0109 = New System.Windows.Forms.Label()
        Me.Lbl_0108 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Txt_0122 = New System.Windows.Forms.TextBox()
        Me.Txt_0121 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Txt_0120 = New System.Windows.Forms.TextBox()
        Me.Txt_0118 = New System.Windows.Forms.TextBox()
        Me.Pic_漁港控え直杭1 = New System.Windows.Forms.PictureBox()
        Me.Pic_控え組杭1 = New System.Windows.Forms.PictureBox()
        Me.Pic_控え直杭1 = New System.Windows.Forms.PictureBox()
        Me.Pic_係船岸土留め = New System.Windows.Forms.PictureBox()
        Me.Pic_係船岸1 = New System.Windows.Forms.PictureBox()
        Me.Pic_防波堤マット有 = New System.Windows.Forms.PictureBox()
        Me.Pic_セル式1 = New System.Windows.Forms.PictureBox()
        Me.Tab_P002 = New System.Windows.Forms.TabPage()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Btn_0106 = New System.Windows.Forms.Button()
        Me.AeC_GRID2 = New AEC_GRID()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Btn_0105 = New System.Windows.Forms.Button()
        Me.AeC_GRID1 = New AEC_GRID()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Txt_0138 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Tab_01.SuspendLayout()
        Me.Tab_P001.SuspendLayout()
        CType(Me.Pic_漁港控え直杭3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_漁港控え直杭2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_漁港.SuspendLayout()
        CType(Me.Pic_二重矢板3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_二重矢板2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_自立矢板3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_自立矢板2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_控え組杭3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_控え組杭2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_控え直杭3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_控え直杭2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_係船岸3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_係船岸2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_防波堤, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_セル式2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_セル式3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_防波堤マット無, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_港湾.SuspendLayout()
        CType(Me.Pic_漁港係船岸, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_漁港, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_二重矢板1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_自立矢板1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_重力式防波堤.SuspendLayout()
        Me.Gpb_重力式係船岸.SuspendLayout()
        Me.Gpb_自立S型.SuspendLayout()
        Me.Gpb_控え矢板.SuspendLayout()
        Me.Gpb_自立C型.SuspendLayout()
        Me.Gpb_横桟橋.SuspendLayout()
        Me.Gpb_セル式.SuspendLayout()
        CType(Me.Pic_漁港控え直杭1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_控え組杭1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_控え直杭1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_係船岸土留め, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_係船岸1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_防波堤マット有, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_セル式1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_P002.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.AeC_GRID2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.AeC_GRID1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(456, 590)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 34)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 26)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(101, 4)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 26)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'Tab_01
        '
        Me.Tab_01.Controls.Add(Me.Tab_P001)
        Me.Tab_01.Controls.Add(Me.Tab_P002)
        Me.Tab_01.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_01.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_01.Location = New System.Drawing.Point(6, 6)
        Me.Tab_01.Name = "Tab_01"
        Me.Tab_01.SelectedIndex = 0
        Me.Tab_01.Size = New System.Drawing.Size(654, 576)
        Me.Tab_01.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_01.TabIndex = 17
        '
        'Tab_P001
        '
        Me.Tab_P001.BackColor = System.Drawing.Color.Transparent
        Me.Tab_P001.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_P001.Controls.Add(Me.Pic_漁港控え直杭3)
        Me.Tab_P001.Controls.Add(Me.Pic_漁港控え直杭2)
        Me.Tab_P001.Controls.Add(Me.Chk_0104)
        Me.Tab_P001.Controls.Add(Me.Lbl_0103)
        Me.Tab_P001.Controls.Add(Me.Lbl_0105)
        Me.Tab_P001.Controls.Add(Me.Lbl_0104)
        Me.Tab_P001.Controls.Add(Me.Gpb_漁港)
        Me.Tab_P001.Controls.Add(Me.Pic_二重矢板3)
        Me.Tab_P001.Controls.Add(Me.Pic_二重矢板2)
        Me.Tab_P001.Controls.Add(Me.Pic_自立矢板3)
        Me.Tab_P001.Controls.Add(Me.Pic_自立矢板2)
        Me.Tab_P001.Controls.Add(Me.Pic_控え組杭3)
        Me.Tab_P001.Controls.Add(Me.Pic_控え組杭2)
        Me.Tab_P001.Controls.Add(Me.Pic_控え直杭3)
        Me.Tab_P001.Controls.Add(Me.Pic_控え直杭2)
        Me.Tab_P001.Controls.Add(Me.Pic_係船岸3)
        Me.Tab_P001.Controls.Add(Me.Pic_係船岸2)
        Me.Tab_P001.Controls.Add(Me.Pic_防波堤)
        Me.Tab_P001.Controls.Add(Me.Pic_セル式2)
        Me.Tab_P001.Controls.Add(Me.Pic_セル式3)
        Me.Tab_P001.Controls.Add(Me.Pic_防波堤マット無)
        Me.Tab_P001.Controls.Add(Me.Gpb_港湾)
        Me.Tab_P001.Controls.Add(Me.Pic_漁港係船岸)
        Me.Tab_P001.Controls.Add(Me.Pic_漁港)
        Me.Tab_P001.Controls.Add(Me.Pic_二重矢板1)
        Me.Tab_P001.Controls.Add(Me.Pic_自立矢板1)
        Me.Tab_P001.Controls.Add(Me.Gpb_横桟橋)
        Me.Tab_P001.Controls.Add(Me.Gpb_セル式)
        Me.Tab_P001.Controls.Add(Me.Pic_漁港控え直杭1)
        Me.Tab_P001.Controls.Add(Me.Pic_控え組杭1)
        Me.Tab_P001.Controls.Add(Me.Pic_控え直杭1)
        Me.Tab_P001.Controls.Add(Me.Pic_係船岸土留め)
        Me.Tab_P001.Controls.Add(Me.Pic_係船岸1)
        Me.Tab_P001.Controls.Add(Me.Pic_防波堤マット有)
        Me.Tab_P001.Controls.Add(Me.Pic_セル式1)
        Me.Tab_P001.Controls.Add(Me.Gpb_重力式防波堤)
        Me.Tab_P001.Controls.Add(Me.Gpb_重力式係船岸)
        Me.Tab_P001.Controls.Add(Me.Gpb_自立S型)
        Me.Tab_P001.Controls.Add(Me.Gpb_控え矢板)
        Me.Tab_P001.Controls.Add(Me.Gpb_自立C型)
        Me.Tab_P001.Location = New System.Drawing.Point(4, 28)
        Me.Tab_P001.Name = "Tab_P001"
        Me.Tab_P001.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_P001.Size = New System.Drawing.Size(646, 544)
        Me.Tab_P001.TabIndex = 1
        Me.Tab_P001.Text = "フィルター条件"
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
        Me.Pic_漁港控え直杭3.TabIndex = 103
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
        Me.Pic_漁港控え直杭2.TabIndex = 102
        Me.Pic_漁港控え直杭2.TabStop = False
        '
        'Chk_0104
        '
        Me.Chk_0104.AutoSize = True
        Me.Chk_0104.Location = New System.Drawing.Point(324, 52)
        Me.Chk_0104.Name = "Chk_0104"
        Me.Chk_0104.Size = New System.Drawing.Size(245, 19)
        Me.Chk_0104.TabIndex = 25
        Me.Chk_0104.Text = "地盤を設定して固有周期を算出する"
        Me.Chk_0104.UseVisualStyleBackColor = True
        '
        'Lbl_0103
        '
        Me.Lbl_0103.AutoSize = True
        Me.Lbl_0103.Location = New System.Drawing.Point(366, 222)
        Me.Lbl_0103.Name = "Lbl_0103"
        Me.Lbl_0103.Size = New System.Drawing.Size(154, 15)
        Me.Lbl_0103.TabIndex = 18
        Me.Lbl_0103.Text = "継続時間補正の低減率"
        '
        'Lbl_0105
        '
        Me.Lbl_0105.AutoSize = True
        Me.Lbl_0105.Location = New System.Drawing.Point(366, 318)
        Me.Lbl_0105.Name = "Lbl_0105"
        Me.Lbl_0105.Size = New System.Drawing.Size(139, 15)
        Me.Lbl_0105.TabIndex = 17
        Me.Lbl_0105.Text = "照査用震度の特性値"
        '
        'Lbl_0104
        '
        Me.Lbl_0104.AutoSize = True
        Me.Lbl_0104.Location = New System.Drawing.Point(6, 222)
        Me.Lbl_0104.Name = "Lbl_0104"
        Me.Lbl_0104.Size = New System.Drawing.Size(168, 15)
        Me.Lbl_0104.TabIndex = 16
        Me.Lbl_0104.Text = "周波数を勘案したフィルター"
        '
        'Gpb_漁港
        '
        Me.Gpb_漁港.Controls.Add(Me.Opt_0111)
        Me.Gpb_漁港.Controls.Add(Me.Opt_0110)
        Me.Gpb_漁港.Location = New System.Drawing.Point(384, 426)
        Me.Gpb_漁港.Name = "Gpb_漁港"
        Me.Gpb_漁港.Size = New System.Drawing.Size(252, 186)
        Me.Gpb_漁港.TabIndex = 1
        Me.Gpb_漁港.TabStop = False
        Me.Gpb_漁港.Text = "構造物種別"
        Me.Gpb_漁港.Visible = False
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
        'Pic_二重矢板3
        '
        Me.Pic_二重矢板3.BackColor = System.Drawing.Color.White
        Me.Pic_二重矢板3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_二重矢板3.Image = CType(resources.GetObject("Pic_二重矢板3.Image"), System.Drawing.Image)
        Me.Pic_二重矢板3.Location = New System.Drawing.Point(366, 336)
        Me.Pic_二重矢板3.Name = "Pic_二重矢板3"
        Me.Pic_二重矢板3.Size = New System.Drawing.Size(192, 66)
        Me.Pic_二重矢板3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_二重矢板3.TabIndex = 60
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
        Me.Pic_二重矢板2.TabIndex = 59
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
        Me.Pic_自立矢板3.TabIndex = 57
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
        Me.Pic_自立矢板2.TabIndex = 56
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
        Me.Pic_控え組杭3.TabIndex = 54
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
        Me.Pic_控え組杭2.TabIndex = 53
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
        Me.Pic_控え直杭3.TabIndex = 51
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
        Me.Pic_控え直杭2.TabIndex = 50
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
        Me.Pic_係船岸3.TabIndex = 47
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
        Me.Pic_係船岸2.TabIndex = 46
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
        Me.Pic_防波堤.TabIndex = 44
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
        Me.Pic_セル式2.TabIndex = 41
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
        Me.Pic_セル式3.TabIndex = 40
        Me.Pic_セル式3.TabStop = False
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
        Me.Pic_防波堤マット無.TabIndex = 43
        Me.Pic_防波堤マット無.TabStop = False
        '
        'Gpb_港湾
        '
        Me.Gpb_港湾.Controls.Add(Me.Cmb_0100)
        Me.Gpb_港湾.Location = New System.Drawing.Point(6, 12)
        Me.Gpb_港湾.Name = "Gpb_港湾"
        Me.Gpb_港湾.Size = New System.Drawing.Size(282, 186)
        Me.Gpb_港湾.TabIndex = 0
        Me.Gpb_港湾.TabStop = False
        Me.Gpb_港湾.Text = "構造物種別"
        '
        'Cmb_0100
        '
        Me.Cmb_0100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_0100.FormattingEnabled = True
        Me.Cmb_0100.Items.AddRange(New Object() {"重力式防波堤", "重力式係船岸", "重力式係船岸（桟橋土留）", "矢板式係船岸（控え直杭）", "矢板式係船岸（控え組杭）", "自立矢板式係船岸（C型地盤）", "自立矢板式係船岸（S型地盤）", "深層混合処理（CDM工法）", "横桟橋", "胸壁防潮堤", "二重矢板式係船岸", "根入れを有するセル式係船岸", "一般構造物（漁港基準）", "重力式係船岸（漁港基準）", "矢板式係船岸（控え直杭・漁港基準）"})
        Me.Cmb_0100.Location = New System.Drawing.Point(18, 18)
        Me.Cmb_0100.Name = "Cmb_0100"
        Me.Cmb_0100.Size = New System.Drawing.Size(252, 23)
        Me.Cmb_0100.TabIndex = 0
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
        Me.Pic_漁港係船岸.TabIndex = 63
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
        Me.Pic_漁港.TabIndex = 61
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
        Me.Pic_二重矢板1.TabIndex = 58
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
        Me.Pic_自立矢板1.TabIndex = 55
        Me.Pic_自立矢板1.TabStop = False
        '
        'Gpb_重力式防波堤
        '
        Me.Gpb_重力式防波堤.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_重力式防波堤.Controls.Add(Me.Txt_0124)
        Me.Gpb_重力式防波堤.Controls.Add(Me.Lbl_gm0090)
        Me.Gpb_重力式防波堤.Controls.Add(Me.Chk_0103)
        Me.Gpb_重力式防波堤.Location = New System.Drawing.Point(300, 12)
        Me.Gpb_重力式防波堤.Name = "Gpb_重力式防波堤"
        Me.Gpb_重力式防波堤.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_重力式防波堤.TabIndex = 2
        Me.Gpb_重力式防波堤.TabStop = False
        Me.Gpb_重力式防波堤.Text = "構造物種別による条件"
        '
        'Txt_0124
        '
        Me.Txt_0124.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0124.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0124.Name = "Txt_0124"
        Me.Txt_0124.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0124.TabIndex = 21
        '
        'Lbl_gm0090
        '
        Me.Lbl_gm0090.AutoSize = True
        Me.Lbl_gm0090.Location = New System.Drawing.Point(18, 18)
        Me.Lbl_gm0090.Name = "Lbl_gm0090"
        Me.Lbl_gm0090.Size = New System.Drawing.Size(219, 15)
        Me.Lbl_gm0090.TabIndex = 14
        Me.Lbl_gm0090.Text = "残留変形量の目標値（cm） Dres_t"
        '
        'Chk_0103
        '
        Me.Chk_0103.AutoSize = True
        Me.Chk_0103.Location = New System.Drawing.Point(18, 42)
        Me.Chk_0103.Name = "Chk_0103"
        Me.Chk_0103.Size = New System.Drawing.Size(158, 19)
        Me.Chk_0103.TabIndex = 24
        Me.Chk_0103.Text = "摩擦増大マットを使用"
        Me.Chk_0103.UseVisualStyleBackColor = True
        '
        'Gpb_重力式係船岸
        '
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
        Me.Gpb_重力式係船岸.Location = New System.Drawing.Point(300, 12)
        Me.Gpb_重力式係船岸.Name = "Gpb_重力式係船岸"
        Me.Gpb_重力式係船岸.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_重力式係船岸.TabIndex = 1
        Me.Gpb_重力式係船岸.TabStop = False
        Me.Gpb_重力式係船岸.Text = "構造物種別による条件"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(216, 138)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label19.Size = New System.Drawing.Size(21, 15)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "as"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(216, 114)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label18.Size = New System.Drawing.Size(24, 15)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Da"
        '
        'Lbl_0111
        '
        Me.Lbl_0111.AutoSize = True
        Me.Lbl_0111.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0111.Name = "Lbl_0111"
        Me.Lbl_0111.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0111.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0111.TabIndex = 32
        Me.Lbl_0111.Text = "Tu"
        '
        'Lbl_0110
        '
        Me.Lbl_0110.AutoSize = True
        Me.Lbl_0110.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0110.Name = "Lbl_0110"
        Me.Lbl_0110.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0110.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0110.TabIndex = 31
        Me.Lbl_0110.Text = "Tb"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(216, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(17, 15)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "H"
        '
        'Txt_0106
        '
        Me.Txt_0106.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0106.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0106.Name = "Txt_0106"
        Me.Txt_0106.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0106.TabIndex = 27
        '
        'Txt_0105
        '
        Me.Txt_0105.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0105.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0105.Name = "Txt_0105"
        Me.Txt_0105.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0105.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label12.Size = New System.Drawing.Size(161, 15)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "地盤改良による低減係数"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 114)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(151, 15)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "許容される変形量（cm）"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(193, 15)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "ケーソン下地盤の固有周期（s）"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(162, 15)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "背後地盤の固有周期（s）"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(64, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "壁高（m）"
        '
        'Txt_0104
        '
        Me.Txt_0104.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0104.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0104.Name = "Txt_0104"
        Me.Txt_0104.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0104.TabIndex = 20
        '
        'Txt_0103
        '
        Me.Txt_0103.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0103.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0103.Name = "Txt_0103"
        Me.Txt_0103.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0103.TabIndex = 19
        '
        'Txt_0102
        '
        Me.Txt_0102.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0102.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0102.Name = "Txt_0102"
        Me.Txt_0102.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0102.TabIndex = 18
        '
        'Gpb_自立S型
        '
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
        Me.Gpb_自立S型.Location = New System.Drawing.Point(300, 12)
        Me.Gpb_自立S型.Name = "Gpb_自立S型"
        Me.Gpb_自立S型.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_自立S型.TabIndex = 38
        Me.Gpb_自立S型.TabStop = False
        Me.Gpb_自立S型.Text = "構造物種別による条件"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(222, 162)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label60.Size = New System.Drawing.Size(14, 15)
        Me.Label60.TabIndex = 37
        Me.Label60.Text = "k"
        '
        'Txt_0130
        '
        Me.Txt_0130.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0130.Location = New System.Drawing.Point(240, 156)
        Me.Txt_0130.Name = "Txt_0130"
        Me.Txt_0130.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0130.TabIndex = 36
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(18, 162)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label61.Size = New System.Drawing.Size(195, 15)
        Me.Label61.TabIndex = 35
        Me.Label61.Text = "地盤の横抵抗定数（kN/m3.5）"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(216, 138)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label62.Size = New System.Drawing.Size(21, 15)
        Me.Label62.TabIndex = 34
        Me.Label62.Text = "as"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(216, 114)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label63.Size = New System.Drawing.Size(24, 15)
        Me.Label63.TabIndex = 33
        Me.Label63.Text = "Da"
        '
        'Lbl_0113
        '
        Me.Lbl_0113.AutoSize = True
        Me.Lbl_0113.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0113.Name = "Lbl_0113"
        Me.Lbl_0113.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0113.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0113.TabIndex = 32
        Me.Lbl_0113.Text = "Tu"
        '
        'Lbl_0112
        '
        Me.Lbl_0112.AutoSize = True
        Me.Lbl_0112.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0112.Name = "Lbl_0112"
        Me.Lbl_0112.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0112.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0112.TabIndex = 31
        Me.Lbl_0112.Text = "Tb"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(216, 18)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label66.Size = New System.Drawing.Size(17, 15)
        Me.Label66.TabIndex = 29
        Me.Label66.Text = "H"
        '
        'Txt_0129
        '
        Me.Txt_0129.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0129.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0129.Name = "Txt_0129"
        Me.Txt_0129.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0129.TabIndex = 27
        '
        'Txt_0128
        '
        Me.Txt_0128.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0128.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0128.Name = "Txt_0128"
        Me.Txt_0128.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0128.TabIndex = 26
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(18, 138)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label67.Size = New System.Drawing.Size(161, 15)
        Me.Label67.TabIndex = 25
        Me.Label67.Text = "地盤改良による低減係数"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(18, 114)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label68.Size = New System.Drawing.Size(151, 15)
        Me.Label68.TabIndex = 24
        Me.Label68.Text = "許容される変形量（cm）"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(18, 90)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label69.Size = New System.Drawing.Size(192, 15)
        Me.Label69.TabIndex = 23
        Me.Label69.Text = "海底面下地盤の固有周期（s）"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(18, 66)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label70.Size = New System.Drawing.Size(162, 15)
        Me.Label70.TabIndex = 22
        Me.Label70.Text = "背後地盤の固有周期（s）"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(18, 18)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label71.Size = New System.Drawing.Size(64, 15)
        Me.Label71.TabIndex = 21
        Me.Label71.Text = "壁高（m）"
        '
        'Txt_0127
        '
        Me.Txt_0127.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0127.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0127.Name = "Txt_0127"
        Me.Txt_0127.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0127.TabIndex = 20
        '
        'Txt_0126
        '
        Me.Txt_0126.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0126.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0126.Name = "Txt_0126"
        Me.Txt_0126.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0126.TabIndex = 19
        '
        'Txt_0125
        '
        Me.Txt_0125.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0125.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0125.Name = "Txt_0125"
        Me.Txt_0125.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0125.TabIndex = 18
        '
        'Gpb_控え矢板
        '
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
        Me.Gpb_控え矢板.Location = New System.Drawing.Point(300, 12)
        Me.Gpb_控え矢板.Name = "Gpb_控え矢板"
        Me.Gpb_控え矢板.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_控え矢板.TabIndex = 35
        Me.Gpb_控え矢板.TabStop = False
        Me.Gpb_控え矢板.Text = "構造物種別による条件"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(216, 138)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label14.Size = New System.Drawing.Size(21, 15)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "as"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(216, 114)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label20.Size = New System.Drawing.Size(24, 15)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Da"
        '
        'Lbl_0115
        '
        Me.Lbl_0115.AutoSize = True
        Me.Lbl_0115.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0115.Name = "Lbl_0115"
        Me.Lbl_0115.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0115.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0115.TabIndex = 32
        Me.Lbl_0115.Text = "Tu"
        '
        'Lbl_0114
        '
        Me.Lbl_0114.AutoSize = True
        Me.Lbl_0114.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0114.Name = "Lbl_0114"
        Me.Lbl_0114.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0114.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0114.TabIndex = 31
        Me.Lbl_0114.Text = "Tb"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(216, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label40.Size = New System.Drawing.Size(17, 15)
        Me.Label40.TabIndex = 29
        Me.Label40.Text = "H"
        '
        'Txt_0111
        '
        Me.Txt_0111.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0111.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0111.Name = "Txt_0111"
        Me.Txt_0111.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0111.TabIndex = 27
        '
        'Txt_0110
        '
        Me.Txt_0110.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0110.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0110.Name = "Txt_0110"
        Me.Txt_0110.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0110.TabIndex = 26
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(18, 138)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label41.Size = New System.Drawing.Size(161, 15)
        Me.Label41.TabIndex = 25
        Me.Label41.Text = "地盤改良による低減係数"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(18, 114)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label42.Size = New System.Drawing.Size(151, 15)
        Me.Label42.TabIndex = 24
        Me.Label42.Text = "許容される変形量（cm）"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(18, 90)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label43.Size = New System.Drawing.Size(192, 15)
        Me.Label43.TabIndex = 23
        Me.Label43.Text = "海底面下地盤の固有周期（s）"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(18, 66)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label46.Size = New System.Drawing.Size(162, 15)
        Me.Label46.TabIndex = 22
        Me.Label46.Text = "背後地盤の固有周期（s）"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(18, 18)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label47.Size = New System.Drawing.Size(64, 15)
        Me.Label47.TabIndex = 21
        Me.Label47.Text = "壁高（m）"
        '
        'Txt_0109
        '
        Me.Txt_0109.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0109.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0109.Name = "Txt_0109"
        Me.Txt_0109.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0109.TabIndex = 20
        '
        'Txt_0108
        '
        Me.Txt_0108.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0108.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0108.Name = "Txt_0108"
        Me.Txt_0108.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0108.TabIndex = 19
        '
        'Txt_0107
        '
        Me.Txt_0107.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0107.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0107.Name = "Txt_0107"
        Me.Txt_0107.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0107.TabIndex = 18
        '
        'Gpb_自立C型
        '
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
        Me.Gpb_自立C型.Location = New System.Drawing.Point(300, 12)
        Me.Gpb_自立C型.Name = "Gpb_自立C型"
        Me.Gpb_自立C型.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_自立C型.TabIndex = 36
        Me.Gpb_自立C型.TabStop = False
        Me.Gpb_自立C型.Text = "構造物種別による条件"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(222, 162)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label59.Size = New System.Drawing.Size(14, 15)
        Me.Label59.TabIndex = 37
        Me.Label59.Text = "k"
        '
        'Txt_0117
        '
        Me.Txt_0117.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0117.Location = New System.Drawing.Point(240, 156)
        Me.Txt_0117.Name = "Txt_0117"
        Me.Txt_0117.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0117.TabIndex = 36
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(18, 162)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label58.Size = New System.Drawing.Size(195, 15)
        Me.Label58.TabIndex = 35
        Me.Label58.Text = "地盤の横抵抗定数（kN/m2.5）"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(216, 138)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label48.Size = New System.Drawing.Size(21, 15)
        Me.Label48.TabIndex = 34
        Me.Label48.Text = "as"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(216, 114)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label49.Size = New System.Drawing.Size(24, 15)
        Me.Label49.TabIndex = 33
        Me.Label49.Text = "Da"
        '
        'Lbl_0107
        '
        Me.Lbl_0107.AutoSize = True
        Me.Lbl_0107.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0107.Name = "Lbl_0107"
        Me.Lbl_0107.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0107.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0107.TabIndex = 32
        Me.Lbl_0107.Text = "Tu"
        '
        'Lbl_0106
        '
        Me.Lbl_0106.AutoSize = True
        Me.Lbl_0106.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0106.Name = "Lbl_0106"
        Me.Lbl_0106.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0106.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0106.TabIndex = 31
        Me.Lbl_0106.Text = "Tb"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(216, 18)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label52.Size = New System.Drawing.Size(17, 15)
        Me.Label52.TabIndex = 29
        Me.Label52.Text = "H"
        '
        'Txt_0116
        '
        Me.Txt_0116.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0116.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0116.Name = "Txt_0116"
        Me.Txt_0116.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0116.TabIndex = 27
        '
        'Txt_0115
        '
        Me.Txt_0115.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0115.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0115.Name = "Txt_0115"
        Me.Txt_0115.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0115.TabIndex = 26
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(18, 138)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label53.Size = New System.Drawing.Size(161, 15)
        Me.Label53.TabIndex = 25
        Me.Label53.Text = "地盤改良による低減係数"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(18, 114)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label54.Size = New System.Drawing.Size(151, 15)
        Me.Label54.TabIndex = 24
        Me.Label54.Text = "許容される変形量（cm）"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(18, 90)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label55.Size = New System.Drawing.Size(192, 15)
        Me.Label55.TabIndex = 23
        Me.Label55.Text = "海底面下地盤の固有周期（s）"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(18, 66)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label56.Size = New System.Drawing.Size(162, 15)
        Me.Label56.TabIndex = 22
        Me.Label56.Text = "背後地盤の固有周期（s）"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(18, 18)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label57.Size = New System.Drawing.Size(64, 15)
        Me.Label57.TabIndex = 21
        Me.Label57.Text = "壁高（m）"
        '
        'Txt_0114
        '
        Me.Txt_0114.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0114.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0114.Name = "Txt_0114"
        Me.Txt_0114.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0114.TabIndex = 20
        '
        'Txt_0113
        '
        Me.Txt_0113.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0113.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0113.Name = "Txt_0113"
        Me.Txt_0113.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0113.TabIndex = 19
        '
        'Txt_0112
        '
        Me.Txt_0112.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0112.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0112.Name = "Txt_0112"
        Me.Txt_0112.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0112.TabIndex = 18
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
        Me.Gpb_横桟橋.Location = New System.Drawing.Point(300, 12)
        Me.Gpb_横桟橋.Name = "Gpb_横桟橋"
        Me.Gpb_横桟橋.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_横桟橋.TabIndex = 39
        Me.Gpb_横桟橋.TabStop = False
        Me.Gpb_横桟橋.Text = "構造物種別による条件"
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
        'Txt_0132
        '
        Me.Txt_0132.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0132.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0132.Name = "Txt_0132"
        Me.Txt_0132.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0132.TabIndex = 20
        Me.Txt_0132.Visible = False
        '
        'Txt_0131
        '
        Me.Txt_0131.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0131.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0131.Name = "Txt_0131"
        Me.Txt_0131.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0131.TabIndex = 18
        '
        'Gpb_セル式
        '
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
        Me.Gpb_セル式.Location = New System.Drawing.Point(300, 12)
        Me.Gpb_セル式.Name = "Gpb_セル式"
        Me.Gpb_セル式.Size = New System.Drawing.Size(330, 186)
        Me.Gpb_セル式.TabIndex = 39
        Me.Gpb_セル式.TabStop = False
        Me.Gpb_セル式.Text = "構造物種別による条件"
        '
        'Txt_0119
        '
        Me.Txt_0119.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0119.Location = New System.Drawing.Point(240, 60)
        Me.Txt_0119.Name = "Txt_0119"
        Me.Txt_0119.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0119.TabIndex = 19
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(222, 162)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label72.Size = New System.Drawing.Size(14, 15)
        Me.Label72.TabIndex = 37
        Me.Label72.Text = "k"
        '
        'Txt_0123
        '
        Me.Txt_0123.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0123.Location = New System.Drawing.Point(240, 156)
        Me.Txt_0123.Name = "Txt_0123"
        Me.Txt_0123.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0123.TabIndex = 36
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(18, 162)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label73.Size = New System.Drawing.Size(202, 15)
        Me.Label73.TabIndex = 35
        Me.Label73.Text = "横方向地盤反力係数（kN/m3）"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(216, 138)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label74.Size = New System.Drawing.Size(21, 15)
        Me.Label74.TabIndex = 34
        Me.Label74.Text = "as"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(216, 114)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label75.Size = New System.Drawing.Size(24, 15)
        Me.Label75.TabIndex = 33
        Me.Label75.Text = "Da"
        '
        'Lbl_0109
        '
        Me.Lbl_0109.AutoSize = True
        Me.Lbl_0109.Location = New System.Drawing.Point(216, 90)
        Me.Lbl_0109.Name = "Lbl_0109"
        Me.Lbl_0109.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0109.Size = New System.Drawing.Size(24, 15)
        Me.Lbl_0109.TabIndex = 32
        Me.Lbl_0109.Text = "Tu"
        '
        'Lbl_0108
        '
        Me.Lbl_0108.AutoSize = True
        Me.Lbl_0108.Location = New System.Drawing.Point(216, 66)
        Me.Lbl_0108.Name = "Lbl_0108"
        Me.Lbl_0108.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Lbl_0108.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_0108.TabIndex = 31
        Me.Lbl_0108.Text = "Tb"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(216, 18)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label78.Size = New System.Drawing.Size(17, 15)
        Me.Label78.TabIndex = 29
        Me.Label78.Text = "H"
        '
        'Txt_0122
        '
        Me.Txt_0122.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0122.Location = New System.Drawing.Point(240, 132)
        Me.Txt_0122.Name = "Txt_0122"
        Me.Txt_0122.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0122.TabIndex = 27
        '
        'Txt_0121
        '
        Me.Txt_0121.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0121.Location = New System.Drawing.Point(240, 108)
        Me.Txt_0121.Name = "Txt_0121"
        Me.Txt_0121.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0121.TabIndex = 26
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(18, 138)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label85.Size = New System.Drawing.Size(161, 15)
        Me.Label85.TabIndex = 25
        Me.Label85.Text = "地盤改良による低減係数"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(18, 114)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label86.Size = New System.Drawing.Size(151, 15)
        Me.Label86.TabIndex = 24
        Me.Label86.Text = "許容される変形量（cm）"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(18, 90)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label87.Size = New System.Drawing.Size(192, 15)
        Me.Label87.TabIndex = 23
        Me.Label87.Text = "海底面下地盤の固有周期（s）"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(18, 66)
        Me.Label88.Name = "Label88"
        Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label88.Size = New System.Drawing.Size(162, 15)
        Me.Label88.TabIndex = 22
        Me.Label88.Text = "背後地盤の固有周期（s）"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(18, 18)
        Me.Label89.Name = "Label89"
        Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label89.Size = New System.Drawing.Size(64, 15)
        Me.Label89.TabIndex = 21
        Me.Label89.Text = "壁高（m）"
        '
        'Txt_0120
        '
        Me.Txt_0120.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0120.Location = New System.Drawing.Point(240, 84)
        Me.Txt_0120.Name = "Txt_0120"
        Me.Txt_0120.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0120.TabIndex = 20
        '
        'Txt_0118
        '
        Me.Txt_0118.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0118.Location = New System.Drawing.Point(240, 12)
        Me.Txt_0118.Name = "Txt_0118"
        Me.Txt_0118.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0118.TabIndex = 18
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
        Me.Pic_漁港控え直杭1.TabIndex = 101
        Me.Pic_漁港控え直杭1.TabStop = False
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
        Me.Pic_控え組杭1.TabIndex = 52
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
        Me.Pic_控え直杭1.TabIndex = 49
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
        Me.Pic_係船岸土留め.TabIndex = 48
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
        Me.Pic_係船岸1.TabIndex = 45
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
        Me.Pic_防波堤マット有.TabIndex = 42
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
        Me.Pic_セル式1.TabIndex = 8
        Me.Pic_セル式1.TabStop = False
        '
        'Tab_P002
        '
        Me.Tab_P002.BackColor = System.Drawing.Color.Transparent
        Me.Tab_P002.Controls.Add(Me.PictureBox4)
        Me.Tab_P002.Controls.Add(Me.GroupBox6)
        Me.Tab_P002.Controls.Add(Me.GroupBox5)
        Me.Tab_P002.Location = New System.Drawing.Point(4, 28)
        Me.Tab_P002.Name = "Tab_P002"
        Me.Tab_P002.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_P002.Size = New System.Drawing.Size(646, 544)
        Me.Tab_P002.TabIndex = 2
        Me.Tab_P002.Text = "地盤の固有周期"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(6, 348)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(465, 150)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 41
        Me.PictureBox4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Btn_0106)
        Me.GroupBox6.Controls.Add(Me.AeC_GRID2)
        Me.GroupBox6.Location = New System.Drawing.Point(306, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(288, 324)
        Me.GroupBox6.TabIndex = 28
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "海底面下の地盤条件"
        '
        'Btn_0106
        '
        Me.Btn_0106.Location = New System.Drawing.Point(30, 282)
        Me.Btn_0106.Name = "Btn_0106"
        Me.Btn_0106.Size = New System.Drawing.Size(222, 30)
        Me.Btn_0106.TabIndex = 44
        Me.Btn_0106.Text = "地盤条件を呼出して上書き"
        Me.Btn_0106.UseVisualStyleBackColor = True
        '
        'AeC_GRID2
        '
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
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Btn_0105)
        Me.GroupBox5.Controls.Add(Me.AeC_GRID1)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(288, 324)
        Me.GroupBox5.TabIndex = 27
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "海底面下の地盤条件"
        '
        'Btn_0105
        '
        Me.Btn_0105.Location = New System.Drawing.Point(30, 282)
        Me.Btn_0105.Name = "Btn_0105"
        Me.Btn_0105.Size = New System.Drawing.Size(222, 30)
        Me.Btn_0105.TabIndex = 43
        Me.Btn_0105.Text = "地盤条件を呼出して上書き"
        Me.Btn_0105.UseVisualStyleBackColor = True
        '
        'AeC_GRID1
        '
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
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(24, 138)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(270, 19)
        Me.CheckBox2.TabIndex = 108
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
        Me.Label31.TabIndex = 107
        Me.Label31.Text = "0.000 ～"
        '
        'Txt_0138
        '
        Me.Txt_0138.Enabled = False
        Me.Txt_0138.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0138.Location = New System.Drawing.Point(240, 156)
        Me.Txt_0138.Name = "Txt_0138"
        Me.Txt_0138.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0138.TabIndex = 106
        '
        'Dialog8
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(667, 638)
        Me.Controls.Add(Me.Tab_01)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog8"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "フィルター設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Tab_01.ResumeLayout(False)
        Me.Tab_P001.ResumeLayout(False)
        Me.Tab_P001.PerformLayout()
        CType(Me.Pic_漁港控え直杭3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_漁港控え直杭2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_漁港.ResumeLayout(False)
        Me.Gpb_漁港.PerformLayout()
        CType(Me.Pic_二重矢板3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_二重矢板2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_自立矢板3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_自立矢板2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え組杭3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え組杭2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え直杭3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え直杭2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_係船岸3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_係船岸2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_防波堤, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_セル式2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_セル式3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_防波堤マット無, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_港湾.ResumeLayout(False)
        CType(Me.Pic_漁港係船岸, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_漁港, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_二重矢板1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_自立矢板1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_重力式防波堤.ResumeLayout(False)
        Me.Gpb_重力式防波堤.PerformLayout()
        Me.Gpb_重力式係船岸.ResumeLayout(False)
        Me.Gpb_重力式係船岸.PerformLayout()
        Me.Gpb_自立S型.ResumeLayout(False)
        Me.Gpb_自立S型.PerformLayout()
        Me.Gpb_控え矢板.ResumeLayout(False)
        Me.Gpb_控え矢板.PerformLayout()
        Me.Gpb_自立C型.ResumeLayout(False)
        Me.Gpb_自立C型.PerformLayout()
        Me.Gpb_横桟橋.ResumeLayout(False)
        Me.Gpb_横桟橋.PerformLayout()
        Me.Gpb_セル式.ResumeLayout(False)
        Me.Gpb_セル式.PerformLayout()
        CType(Me.Pic_漁港控え直杭1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え組杭1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え直杭1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_係船岸土留め, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_係船岸1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_防波堤マット有, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_セル式1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_P002.ResumeLayout(False)
        Me.Tab_P002.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.AeC_GRID2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.AeC_GRID1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
