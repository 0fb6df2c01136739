Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.F_ToolStripMenuItem00 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_RecentFile00 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_RecentFile01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_RecentFile02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_RecentFile03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_RecentFile04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.データ入力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.基本条件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.地盤条件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.液状化条件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.照査用震度算出条件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.入力波ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.出力波ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.液状化予測ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FLIP解析ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.計算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.実行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.フィルター処理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.結果ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SMACB2フィルタToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.速度のPSI値ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.成分合成波角度補正ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.加速度応答スペクトルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.加速度フーリエスペクトルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F_ToolStripMenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_HelpM = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_HelpN = New System.Windows.Forms.ToolStripMenuItem()
        Me.よくあるご質問ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_HelpV = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_UserPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_RevRec = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Update = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_NewVer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.Tsb_01 = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_02 = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_03 = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_09 = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_04 = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_08 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_05 = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_07 = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_06 = New System.Windows.Forms.ToolStripButton()
        Me.Tab_01 = New System.Windows.Forms.TabControl()
        Me.Tab_P000 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Btn_0101 = New System.Windows.Forms.Button()
        Me.Lbl_0102 = New System.Windows.Forms.Label()
        Me.Lbl_0101 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Gpb_0102 = New System.Windows.Forms.GroupBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Opt_0106 = New System.Windows.Forms.RadioButton()
        Me.Opt_0107 = New System.Windows.Forms.RadioButton()
        Me.Btn_0103 = New System.Windows.Forms.Button()
        Me.Txt_0101 = New System.Windows.Forms.TextBox()
        Me.wave_fname = New System.Windows.Forms.TextBox()
        Me.Opt_0109 = New System.Windows.Forms.RadioButton()
        Me.Opt_0108 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_0100 = New System.Windows.Forms.TextBox()
        Me.Gpb_0104 = New System.Windows.Forms.GroupBox()
        Me.Chk_0106 = New System.Windows.Forms.CheckBox()
        Me.Gpb_0103 = New System.Windows.Forms.GroupBox()
        Me.Txt_0136 = New System.Windows.Forms.TextBox()
        Me.Opt_0105 = New System.Windows.Forms.RadioButton()
        Me.Opt_0104 = New System.Windows.Forms.RadioButton()
        Me.Gpb_gm0001 = New System.Windows.Forms.GroupBox()
        Me.Btn_0100 = New System.Windows.Forms.Button()
        Me.Opt_0103 = New System.Windows.Forms.RadioButton()
        Me.Opt_0102 = New System.Windows.Forms.RadioButton()
        Me.Opt_0101 = New System.Windows.Forms.RadioButton()
        Me.Gpb_0101 = New System.Windows.Forms.GroupBox()
        Me.Btn_0102 = New System.Windows.Forms.Button()
        Me.Chk_0105 = New System.Windows.Forms.CheckBox()
        Me.Chk_0102 = New System.Windows.Forms.CheckBox()
        Me.Chk_0101 = New System.Windows.Forms.CheckBox()
        Me.Gpb_0105 = New System.Windows.Forms.GroupBox()
        Me.Btn_0107 = New System.Windows.Forms.Button()
        Me.Chk_0107 = New System.Windows.Forms.CheckBox()
        Me.Tab_02 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Txt_0203 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txt_0201 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_0204 = New System.Windows.Forms.TextBox()
        Me.Txt_0202 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Gpb_0200 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Lbl_0210 = New System.Windows.Forms.Label()
        Me.Lbl_0209 = New System.Windows.Forms.Label()
        Me.Lbl_0208 = New System.Windows.Forms.Label()
        Me.Lbl_0207 = New System.Windows.Forms.Label()
        Me.Lbl_0206 = New System.Windows.Forms.Label()
        Me.Lbl_0205 = New System.Windows.Forms.Label()
        Me.Lbl_0204 = New System.Windows.Forms.Label()
        Me.Lbl_0203 = New System.Windows.Forms.Label()
        Me.Lbl_0202 = New System.Windows.Forms.Label()
        Me.Lbl_0201 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Gpb_0201 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Btn_0202 = New System.Windows.Forms.Button()
        Me.Btn_0201 = New System.Windows.Forms.Button()
        Me.Txt_0229 = New System.Windows.Forms.TextBox()
        Me.Opt_0210 = New System.Windows.Forms.RadioButton()
        Me.Txt_0224 = New System.Windows.Forms.TextBox()
        Me.Opt_0205 = New System.Windows.Forms.RadioButton()
        Me.Txt_0228 = New System.Windows.Forms.TextBox()
        Me.Txt_0227 = New System.Windows.Forms.TextBox()
        Me.Txt_0226 = New System.Windows.Forms.TextBox()
        Me.Txt_0225 = New System.Windows.Forms.TextBox()
        Me.Opt_0209 = New System.Windows.Forms.RadioButton()
        Me.Opt_0207 = New System.Windows.Forms.RadioButton()
        Me.Opt_0206 = New System.Windows.Forms.RadioButton()
        Me.Opt_0208 = New System.Windows.Forms.RadioButton()
        Me.Txt_0223 = New System.Windows.Forms.TextBox()
        Me.Txt_0222 = New System.Windows.Forms.TextBox()
        Me.Txt_0221 = New System.Windows.Forms.TextBox()
        Me.Txt_0220 = New System.Windows.Forms.TextBox()
        Me.Opt_0204 = New System.Windows.Forms.RadioButton()
        Me.Opt_0202 = New System.Windows.Forms.RadioButton()
        Me.Opt_0201 = New System.Windows.Forms.RadioButton()
        Me.Opt_0203 = New System.Windows.Forms.RadioButton()
        Me.Pic_減衰定数 = New System.Windows.Forms.PictureBox()
        Me.Pic_剛性比 = New System.Windows.Forms.PictureBox()
        Me.Pic_せん断ひずみ = New System.Windows.Forms.PictureBox()
        Me.Pic_材料特性 = New System.Windows.Forms.PictureBox()
        Me.Tab_03 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Opb_0301 = New System.Windows.Forms.RadioButton()
        Me.Opb_0300 = New System.Windows.Forms.RadioButton()
        Me.Txt_0300 = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Txt_0301 = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Pic_0302 = New System.Windows.Forms.PictureBox()
        Me.Pic_0303 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Chk_0300 = New System.Windows.Forms.CheckBox()
        Me.Tab_04 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Pic_入力地震波 = New System.Windows.Forms.PictureBox()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.Pic_入力地震波軸値 = New System.Windows.Forms.PictureBox()
        Me.Gpb_0402 = New System.Windows.Forms.GroupBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Btn_0401 = New System.Windows.Forms.Button()
        Me.Btn_0400 = New System.Windows.Forms.Button()
        Me.Gpb_0401 = New System.Windows.Forms.GroupBox()
        Me.Chk_0400 = New System.Windows.Forms.CheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Txt_0400 = New System.Windows.Forms.TextBox()
        Me.Gpb_0400 = New System.Windows.Forms.GroupBox()
        Me.Opb_0403 = New System.Windows.Forms.RadioButton()
        Me.Opb_0402 = New System.Windows.Forms.RadioButton()
        Me.Opb_0401 = New System.Windows.Forms.RadioButton()
        Me.Opb_0400 = New System.Windows.Forms.RadioButton()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Gpb_0403 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txt_0402 = New System.Windows.Forms.TextBox()
        Me.Lbl_0400 = New System.Windows.Forms.Label()
        Me.Txt_0401 = New System.Windows.Forms.TextBox()
        Me.Btn_0402 = New System.Windows.Forms.Button()
        Me.PrgBar_01 = New System.Windows.Forms.ProgressBar()
        Me.Pic_入力応答スペクトル軸名称 = New System.Windows.Forms.PictureBox()
        Me.Pic_入力応答スペクトル = New System.Windows.Forms.PictureBox()
        Me.Pic_入力応答スペクトル軸値 = New System.Windows.Forms.PictureBox()
        Me.Tab_07 = New System.Windows.Forms.TabControl()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Lbl_0701 = New System.Windows.Forms.Label()
        Me.PrgBar_04 = New System.Windows.Forms.ProgressBar()
        Me.Tab_05 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Pic_出力地震波 = New System.Windows.Forms.PictureBox()
        Me.Pic_出力地震波軸値 = New System.Windows.Forms.PictureBox()
        Me.Gpb_0504 = New System.Windows.Forms.GroupBox()
        Me.Btn_0502 = New System.Windows.Forms.Button()
        Me.Gpb_0503 = New System.Windows.Forms.GroupBox()
        Me.Btn_0501 = New System.Windows.Forms.Button()
        Me.Btn_0500 = New System.Windows.Forms.Button()
        Me.Gpb_0501 = New System.Windows.Forms.GroupBox()
        Me.Chk_0500 = New System.Windows.Forms.CheckBox()
        Me.Txt_0503 = New System.Windows.Forms.TextBox()
        Me.Gpb_0500 = New System.Windows.Forms.GroupBox()
        Me.Lbl_0502 = New System.Windows.Forms.Label()
        Me.Lbl_0501 = New System.Windows.Forms.Label()
        Me.Txt_0502 = New System.Windows.Forms.TextBox()
        Me.Txt_0501 = New System.Windows.Forms.TextBox()
        Me.Lbl_0500 = New System.Windows.Forms.Label()
        Me.Txt_0500 = New System.Windows.Forms.TextBox()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Lbl_0509 = New System.Windows.Forms.Label()
        Me.Lbl_0508 = New System.Windows.Forms.Label()
        Me.Lbl_0507 = New System.Windows.Forms.Label()
        Me.Lbl_0506 = New System.Windows.Forms.Label()
        Me.Btn_0503 = New System.Windows.Forms.Button()
        Me.Lbl_0505 = New System.Windows.Forms.Label()
        Me.Btn_0504 = New System.Windows.Forms.Button()
        Me.Gpb_0502 = New System.Windows.Forms.GroupBox()
        Me.Lbl_0503 = New System.Windows.Forms.Label()
        Me.Txt_0505 = New System.Windows.Forms.TextBox()
        Me.Lbl_0504 = New System.Windows.Forms.Label()
        Me.Txt_0504 = New System.Windows.Forms.TextBox()
        Me.PrgBar_02 = New System.Windows.Forms.ProgressBar()
        Me.Pic_出力応答スペクトル軸名称 = New System.Windows.Forms.PictureBox()
        Me.Pic_出力応答スペクトル = New System.Windows.Forms.PictureBox()
        Me.Pic_出力応答スペクトル軸値 = New System.Windows.Forms.PictureBox()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Pic_フィルター形状 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_0507 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txt_0506 = New System.Windows.Forms.TextBox()
        Me.Pic_出力フーリエスペクトル軸名称 = New System.Windows.Forms.PictureBox()
        Me.Pic_出力フーリエスペクトル = New System.Windows.Forms.PictureBox()
        Me.Pic_出力フーリエスペクトル軸値 = New System.Windows.Forms.PictureBox()
        Me.Pic_フィルター軸値 = New System.Windows.Forms.PictureBox()
        Me.Tab_06 = New System.Windows.Forms.TabControl()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Btn_0616 = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Txt_0606 = New System.Windows.Forms.TextBox()
        Me.Txt_0605 = New System.Windows.Forms.TextBox()
        Me.Txt_0604 = New System.Windows.Forms.TextBox()
        Me.Txt_0603 = New System.Windows.Forms.TextBox()
        Me.Txt_0602 = New System.Windows.Forms.TextBox()
        Me.Txt_0601 = New System.Windows.Forms.TextBox()
        Me.Lbl_0607 = New System.Windows.Forms.Label()
        Me.Lbl_0606 = New System.Windows.Forms.Label()
        Me.Lbl_0605 = New System.Windows.Forms.Label()
        Me.Lbl_0601 = New System.Windows.Forms.Label()
        Me.Lbl_0604 = New System.Windows.Forms.Label()
        Me.Lbl_0603 = New System.Windows.Forms.Label()
        Me.Lbl_0602 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Lbl_0608 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Opt_0601 = New System.Windows.Forms.RadioButton()
        Me.Opt_0600 = New System.Windows.Forms.RadioButton()
        Me.Btn_0615 = New System.Windows.Forms.Button()
        Me.Txt_0608 = New System.Windows.Forms.TextBox()
        Me.Txt_0607 = New System.Windows.Forms.TextBox()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Btn_0603 = New System.Windows.Forms.Button()
        Me.Btn_0602 = New System.Windows.Forms.Button()
        Me.Btn_0601 = New System.Windows.Forms.Button()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Btn_0614 = New System.Windows.Forms.Button()
        Me.Btn_0613 = New System.Windows.Forms.Button()
        Me.Btn_0612 = New System.Windows.Forms.Button()
        Me.PrgBar_03 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Btn_0611 = New System.Windows.Forms.Button()
        Me.Btn_0610 = New System.Windows.Forms.Button()
        Me.Btn_0609 = New System.Windows.Forms.Button()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Lbl_0610 = New System.Windows.Forms.Label()
        Me.Lbl_0609 = New System.Windows.Forms.Label()
        Me.Btn_0608 = New System.Windows.Forms.Button()
        Me.Btn_0607 = New System.Windows.Forms.Button()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Btn_0606 = New System.Windows.Forms.Button()
        Me.Btn_0605 = New System.Windows.Forms.Button()
        Me.Btn_0604 = New System.Windows.Forms.Button()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Pic_0301 = New System.Windows.Forms.PictureBox()
        Me.Pic_液状化予測 = New System.Windows.Forms.PictureBox()
        Me.Pic_液状化予測軸値 = New System.Windows.Forms.PictureBox()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.Btn_0301 = New System.Windows.Forms.Button()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Tab_08 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Gpb_d1501 = New System.Windows.Forms.GroupBox()
        Me.Lbl_d1501 = New System.Windows.Forms.Label()
        Me.Opb_d1502 = New System.Windows.Forms.RadioButton()
        Me.Opb_d1501 = New System.Windows.Forms.RadioButton()
        Me.Cmb_d1501 = New System.Windows.Forms.ComboBox()
        Me.Gpb_d1502 = New System.Windows.Forms.GroupBox()
        Me.Lbl_d1504 = New System.Windows.Forms.Label()
        Me.Lbl_d1503 = New System.Windows.Forms.Label()
        Me.Lbl_d1502 = New System.Windows.Forms.Label()
        Me.Txt_d1502 = New System.Windows.Forms.TextBox()
        Me.Txt_d1501 = New System.Windows.Forms.TextBox()
        Me.Chk_d1501 = New System.Windows.Forms.CheckBox()
        Me.Btn_d1501 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Pic_せん断時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_せん断時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Pic_柱状図 = New System.Windows.Forms.PictureBox()
        Me.Pic_BMP = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Tab_09 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Pic_漁港控え直杭3 = New System.Windows.Forms.PictureBox()
        Me.Pic_漁港控え直杭2 = New System.Windows.Forms.PictureBox()
        Me.Pic_漁港控え直杭1 = New System.Windows.Forms.PictureBox()
        Me.Lbl_0105 = New System.Windows.Forms.Label()
        Me.Chk_0104 = New System.Windows.Forms.CheckBox()
        Me.Lbl_0103 = New System.Windows.Forms.Label()
        Me.Lbl_0104 = New System.Windows.Forms.Label()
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
        Me.Pic_控え組杭1 = New System.Windows.Forms.PictureBox()
        Me.Pic_控え直杭1 = New System.Windows.Forms.PictureBox()
        Me.Pic_係船岸土留め = New System.Windows.Forms.PictureBox()
        Me.Pic_係船岸1 = New System.Windows.Forms.PictureBox()
        Me.Pic_防波堤マット有 = New System.Windows.Forms.PictureBox()
        Me.Pic_セル式1 = New System.Windows.Forms.PictureBox()
        Me.Pic_防波堤マット無 = New System.Windows.Forms.PictureBox()
        Me.Pic_漁港係船岸 = New System.Windows.Forms.PictureBox()
        Me.Pic_漁港 = New System.Windows.Forms.PictureBox()
        Me.Pic_二重矢板1 = New System.Windows.Forms.PictureBox()
        Me.Pic_自立矢板1 = New System.Windows.Forms.PictureBox()
        Me.Gpb_漁港 = New System.Windows.Forms.GroupBox()
        Me.Opt_0112 = New System.Windows.Forms.RadioButton()
        Me.Opt_0111 = New System.Windows.Forms.RadioButton()
        Me.Opt_0110 = New System.Windows.Forms.RadioButton()
        Me.Gpb_港湾 = New System.Windows.Forms.GroupBox()
        Me.Cmb_0100 = New System.Windows.Forms.ComboBox()
        Me.Gpb_横桟橋 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Txt_0138 = New System.Windows.Forms.TextBox()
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
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Btn_0106 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Btn_0105 = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.AeC_GRID2 = New AEC_GRID()
        Me.AeC_GRID1 = New AEC_GRID()
        Me.AeC_GRID6 = New AEC_GRID()
        Me.AeC_GRID7 = New AEC_GRID()
        Me.AeC_GRID8 = New AEC_GRID()
        Me.AeC_GRID9 = New AEC_GRID()
        Me.AeC_GRID3 = New AEC_GRID()
        Me.AeC_GRID4 = New AEC_GRID()
        Me.AeC_GRID5 = New AEC_GRID()
        Me.AeC_GRID10 = New AEC_GRID()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Tab_01.SuspendLayout()
        Me.Tab_P000.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Gpb_0102.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Gpb_0104.SuspendLayout()
        Me.Gpb_0103.SuspendLayout()
        Me.Gpb_gm0001.SuspendLayout()
        Me.Gpb_0101.SuspendLayout()
        Me.Gpb_0105.SuspendLayout()
        Me.Tab_02.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Gpb_0200.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Gpb_0201.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.Pic_減衰定数, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_剛性比, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_せん断ひずみ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_材料特性, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_03.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.Pic_0302, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_0303, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Tab_04.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.Pic_入力地震波, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_入力地震波軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_0402.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Gpb_0401.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Gpb_0400.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Gpb_0403.SuspendLayout()
        CType(Me.Pic_入力応答スペクトル軸名称, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_入力応答スペクトル, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_入力応答スペクトル軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_07.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.Tab_05.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.Pic_出力地震波, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力地震波軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_0504.SuspendLayout()
        Me.Gpb_0503.SuspendLayout()
        Me.Gpb_0501.SuspendLayout()
        Me.Gpb_0500.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.Gpb_0502.SuspendLayout()
        CType(Me.Pic_出力応答スペクトル軸名称, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力応答スペクトル, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力応答スペクトル軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        CType(Me.Pic_フィルター形状, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Pic_出力フーリエスペクトル軸名称, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力フーリエスペクトル, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力フーリエスペクトル軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_フィルター軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_06.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_0301, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_液状化予測, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_液状化予測軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage16.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Tab_08.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Gpb_d1501.SuspendLayout()
        Me.Gpb_d1502.SuspendLayout()
        CType(Me.Pic_せん断時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_せん断時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_柱状図, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_BMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_09.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.Pic_漁港控え直杭3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_漁港控え直杭2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_漁港控え直杭1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Pic_控え組杭1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_控え直杭1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_係船岸土留め, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_係船岸1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_防波堤マット有, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_セル式1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_防波堤マット無, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_漁港係船岸, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_漁港, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_二重矢板1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_自立矢板1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_漁港.SuspendLayout()
        Me.Gpb_港湾.SuspendLayout()
        Me.Gpb_横桟橋.SuspendLayout()
        Me.Gpb_セル式.SuspendLayout()
        Me.Gpb_重力式防波堤.SuspendLayout()
        Me.Gpb_重力式係船岸.SuspendLayout()
        Me.Gpb_自立S型.SuspendLayout()
        Me.Gpb_控え矢板.SuspendLayout()
        Me.Gpb_自立C型.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.F_ToolStripMenuItem00, Me.データ入力ToolStripMenuItem, Me.計算ToolStripMenuItem, Me.ツールToolStripMenuItem, Me.F_ToolStripMenuItem03})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1400, 24)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'F_ToolStripMenuItem00
        '
        Me.F_ToolStripMenuItem00.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_New, Me.MenuItem_Open, Me.MenuItem_Save, Me.MenuItem_SaveAs, Me.ToolStripSeparator1, Me.MenuItem_Print, Me.ToolStripSeparator2, Me.MenuItem_RecentFile00, Me.MenuItem_RecentFile01, Me.MenuItem_RecentFile02, Me.MenuItem_RecentFile03, Me.MenuItem_RecentFile04, Me.ToolStripSeparator3, Me.MenuItem_Exit})
        Me.F_ToolStripMenuItem00.Name = "F_ToolStripMenuItem00"
        Me.F_ToolStripMenuItem00.Size = New System.Drawing.Size(67, 20)
        Me.F_ToolStripMenuItem00.Text = "ファイル(&F)"
        '
        'MenuItem_New
        '
        Me.MenuItem_New.Name = "MenuItem_New"
        Me.MenuItem_New.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_New.Text = "新規作成(&N)"
        '
        'MenuItem_Open
        '
        Me.MenuItem_Open.Name = "MenuItem_Open"
        Me.MenuItem_Open.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_Open.Text = "開く(&O)"
        '
        'MenuItem_Save
        '
        Me.MenuItem_Save.Name = "MenuItem_Save"
        Me.MenuItem_Save.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_Save.Text = "上書き保存(&S)"
        '
        'MenuItem_SaveAs
        '
        Me.MenuItem_SaveAs.Name = "MenuItem_SaveAs"
        Me.MenuItem_SaveAs.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_SaveAs.Text = "名前を付けて保存(&A)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(174, 6)
        '
        'MenuItem_Print
        '
        Me.MenuItem_Print.Name = "MenuItem_Print"
        Me.MenuItem_Print.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_Print.Text = "帳票印刷(&P)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(174, 6)
        '
        'MenuItem_RecentFile00
        '
        Me.MenuItem_RecentFile00.Name = "MenuItem_RecentFile00"
        Me.MenuItem_RecentFile00.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_RecentFile00.Visible = False
        '
        'MenuItem_RecentFile01
        '
        Me.MenuItem_RecentFile01.Name = "MenuItem_RecentFile01"
        Me.MenuItem_RecentFile01.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_RecentFile01.Text = "RecentFile1"
        Me.MenuItem_RecentFile01.Visible = False
        '
        'MenuItem_RecentFile02
        '
        Me.MenuItem_RecentFile02.Name = "MenuItem_RecentFile02"
        Me.MenuItem_RecentFile02.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_RecentFile02.Text = "RecentFile2"
        Me.MenuItem_RecentFile02.Visible = False
        '
        'MenuItem_RecentFile03
        '
        Me.MenuItem_RecentFile03.Name = "MenuItem_RecentFile03"
        Me.MenuItem_RecentFile03.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_RecentFile03.Text = "RecentFile3"
        Me.MenuItem_RecentFile03.Visible = False
        '
        'MenuItem_RecentFile04
        '
        Me.MenuItem_RecentFile04.Name = "MenuItem_RecentFile04"
        Me.MenuItem_RecentFile04.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_RecentFile04.Text = "RecentFile4"
        Me.MenuItem_RecentFile04.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(174, 6)
        '
        'MenuItem_Exit
        '
        Me.MenuItem_Exit.Name = "MenuItem_Exit"
        Me.MenuItem_Exit.Size = New System.Drawing.Size(177, 22)
        Me.MenuItem_Exit.Text = "システムの終了(&E)"
        '
        'データ入力ToolStripMenuItem
        '
        Me.データ入力ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.基本条件ToolStripMenuItem, Me.地盤条件ToolStripMenuItem, Me.液状化条件ToolStripMenuItem, Me.照査用震度算出条件ToolStripMenuItem, Me.入力波ToolStripMenuItem, Me.出力波ToolStripMenuItem, Me.液状化予測ToolStripMenuItem, Me.FLIP解析ToolStripMenuItem})
        Me.データ入力ToolStripMenuItem.Name = "データ入力ToolStripMenuItem"
        Me.データ入力ToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.データ入力ToolStripMenuItem.Text = "データ入力"
        '
        '基本条件ToolStripMenuItem
        '
        Me.基本条件ToolStripMenuItem.Name = "基本条件ToolStripMenuItem"
        Me.基本条件ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.基本条件ToolStripMenuItem.Text = "基本条件"
        '
        '地盤条件ToolStripMenuItem
        '
        Me.地盤条件ToolStripMenuItem.Name = "地盤条件ToolStripMenuItem"
        Me.地盤条件ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.地盤条件ToolStripMenuItem.Text = "地盤条件"
        '
        '液状化条件ToolStripMenuItem
        '
        Me.液状化条件ToolStripMenuItem.Name = "液状化条件ToolStripMenuItem"
        Me.液状化条件ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.液状化条件ToolStripMenuItem.Text = "液状化条件"
        '
        '照査用震度算出条件ToolStripMenuItem
        '
        Me.照査用震度算出条件ToolStripMenuItem.Name = "照査用震度算出条件ToolStripMenuItem"
        Me.照査用震度算出条件ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.照査用震度算出条件ToolStripMenuItem.Text = "照査用震度算出条件"
        '
        '入力波ToolStripMenuItem
        '
        Me.入力波ToolStripMenuItem.Name = "入力波ToolStripMenuItem"
        Me.入力波ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.入力波ToolStripMenuItem.Text = "入力地震波の設定"
        '
        '出力波ToolStripMenuItem
        '
        Me.出力波ToolStripMenuItem.Name = "出力波ToolStripMenuItem"
        Me.出力波ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.出力波ToolStripMenuItem.Text = "出力地震波の表示"
        '
        '液状化予測ToolStripMenuItem
        '
        Me.液状化予測ToolStripMenuItem.Name = "液状化予測ToolStripMenuItem"
        Me.液状化予測ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.液状化予測ToolStripMenuItem.Text = "液状化の予測・判定"
        '
        'FLIP解析ToolStripMenuItem
        '
        Me.FLIP解析ToolStripMenuItem.Name = "FLIP解析ToolStripMenuItem"
        Me.FLIP解析ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.FLIP解析ToolStripMenuItem.Text = "FLIP解析ナビゲータ"
        '
        '計算ToolStripMenuItem
        '
        Me.計算ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.実行ToolStripMenuItem, Me.フィルター処理ToolStripMenuItem, Me.結果ToolStripMenuItem})
        Me.計算ToolStripMenuItem.Name = "計算ToolStripMenuItem"
        Me.計算ToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.計算ToolStripMenuItem.Text = "計算"
        '
        '実行ToolStripMenuItem
        '
        Me.実行ToolStripMenuItem.Name = "実行ToolStripMenuItem"
        Me.実行ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.実行ToolStripMenuItem.Text = "一括計算"
        '
        'フィルター処理ToolStripMenuItem
        '
        Me.フィルター処理ToolStripMenuItem.Name = "フィルター処理ToolStripMenuItem"
        Me.フィルター処理ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.フィルター処理ToolStripMenuItem.Text = "フィルター処理"
        '
        '結果ToolStripMenuItem
        '
        Me.結果ToolStripMenuItem.Name = "結果ToolStripMenuItem"
        Me.結果ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.結果ToolStripMenuItem.Text = "解析結果の表示"
        '
        'ツールToolStripMenuItem
        '
        Me.ツールToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SMACB2フィルタToolStripMenuItem, Me.速度のPSI値ToolStripMenuItem, Me.成分合成波角度補正ToolStripMenuItem, Me.加速度応答スペクトルToolStripMenuItem, Me.加速度フーリエスペクトルToolStripMenuItem})
        Me.ツールToolStripMenuItem.Name = "ツールToolStripMenuItem"
        Me.ツールToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.ツールToolStripMenuItem.Text = "波形ツール"
        '
        'SMACB2フィルタToolStripMenuItem
        '
        Me.SMACB2フィルタToolStripMenuItem.Name = "SMACB2フィルタToolStripMenuItem"
        Me.SMACB2フィルタToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.SMACB2フィルタToolStripMenuItem.Text = "SMAC-B2フィルタ"
        '
        '速度のPSI値ToolStripMenuItem
        '
        Me.速度のPSI値ToolStripMenuItem.Name = "速度のPSI値ToolStripMenuItem"
        Me.速度のPSI値ToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.速度のPSI値ToolStripMenuItem.Text = "速度のPSI値"
        '
        '成分合成波角度補正ToolStripMenuItem
        '
        Me.成分合成波角度補正ToolStripMenuItem.Name = "成分合成波角度補正ToolStripMenuItem"
        Me.成分合成波角度補正ToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.成分合成波角度補正ToolStripMenuItem.Text = "2成分合成波-角度補正"
        '
        '加速度応答スペクトルToolStripMenuItem
        '
        Me.加速度応答スペクトルToolStripMenuItem.Name = "加速度応答スペクトルToolStripMenuItem"
        Me.加速度応答スペクトルToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.加速度応答スペクトルToolStripMenuItem.Text = "加速度応答スペクトル"
        '
        '加速度フーリエスペクトルToolStripMenuItem
        '
        Me.加速度フーリエスペクトルToolStripMenuItem.Name = "加速度フーリエスペクトルToolStripMenuItem"
        Me.加速度フーリエスペクトルToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.加速度フーリエスペクトルToolStripMenuItem.Text = "加速度フーリエスペクトル"
        '
        'F_ToolStripMenuItem03
        '
        Me.F_ToolStripMenuItem03.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_HelpM, Me.MenuItem_HelpN, Me.よくあるご質問ToolStripMenuItem, Me.ToolStripSeparator6, Me.MenuItem_HelpV, Me.ToolStripSeparator7, Me.MenuItem_UserPage, Me.MenuItem_RevRec, Me.MenuItem_Update, Me.MenuItem_NewVer})
        Me.F_ToolStripMenuItem03.Name = "F_ToolStripMenuItem03"
        Me.F_ToolStripMenuItem03.Size = New System.Drawing.Size(65, 20)
        Me.F_ToolStripMenuItem03.Text = "ヘルプ(&H)"
        '
        'MenuItem_HelpM
        '
        Me.MenuItem_HelpM.Name = "MenuItem_HelpM"
        Me.MenuItem_HelpM.Size = New System.Drawing.Size(244, 22)
        Me.MenuItem_HelpM.Text = "操作説明(&M)"
        '
        'MenuItem_HelpN
        '
        Me.MenuItem_HelpN.Name = "MenuItem_HelpN"
        Me.MenuItem_HelpN.Size = New System.Drawing.Size(244, 22)
        Me.MenuItem_HelpN.Text = "商品概説(&N)"
        Me.MenuItem_HelpN.Visible = False
        '
        'よくあるご質問ToolStripMenuItem
        '
        Me.よくあるご質問ToolStripMenuItem.Name = "よくあるご質問ToolStripMenuItem"
        Me.よくあるご質問ToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.よくあるご質問ToolStripMenuItem.Text = "よくあるご質問(FAQ)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(241, 6)
        '
        'MenuItem_HelpV
        '
        Me.MenuItem_HelpV.Name = "MenuItem_HelpV"
        Me.MenuItem_HelpV.Size = New System.Drawing.Size(244, 22)
        Me.MenuItem_HelpV.Text = "バージョン情報(&A)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(241, 6)
        '
        'MenuItem_UserPage
        '
        Me.MenuItem_UserPage.Name = "MenuItem_UserPage"
        Me.MenuItem_UserPage.Size = New System.Drawing.Size(244, 22)
        Me.MenuItem_UserPage.Text = "ライセンス認証ユーザーページ(W)"
        '
        'MenuItem_RevRec
        '
        Me.MenuItem_RevRec.Name = "MenuItem_RevRec"
        Me.MenuItem_RevRec.Size = New System.Drawing.Size(244, 22)
        Me.MenuItem_RevRec.Text = "更新履歴の確認(&R)"
        '
        'MenuItem_Update
        '
        Me.MenuItem_Update.Name = "MenuItem_Update"
        Me.MenuItem_Update.Size = New System.Drawing.Size(244, 22)
        Me.MenuItem_Update.Text = "最新バージョンの確認(&U)"
        '
        'MenuItem_NewVer
        '
        Me.MenuItem_NewVer.CheckOnClick = True
        Me.MenuItem_NewVer.Name = "MenuItem_NewVer"
        Me.MenuItem_NewVer.Size = New System.Drawing.Size(244, 22)
        Me.MenuItem_NewVer.Text = "起動時に最新バージョンをチェック(&V)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator4, Me.ToolStripButton4, Me.ToolStripButton9, Me.ToolStripButton5, Me.ToolStripSeparator5, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1400, 25)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "新規作成"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "開く"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "上書き保存"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "計算実行"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Text = "ToolStripButton9"
        Me.ToolStripButton9.ToolTipText = "フィルター処理"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
