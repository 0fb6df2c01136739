<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog5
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog5))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Tab_03 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Btn_0301 = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Pic_0301 = New System.Windows.Forms.PictureBox()
        Me.Pic_液状化予測 = New System.Windows.Forms.PictureBox()
        Me.Pic_液状化予測軸値 = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pic_せん断時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_せん断時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.AeC_GRID6 = New Vb_DYNEQ7_SUB.AEC_GRID()
        Me.AeC_GRID7 = New Vb_DYNEQ7_SUB.AEC_GRID()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Tab_03.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_0301, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_液状化予測, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_液状化予測軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Gpb_d1501.SuspendLayout()
        Me.Gpb_d1502.SuspendLayout()
        CType(Me.Pic_せん断時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_せん断時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(378, 606)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 34)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TableLayoutPanel1.Visible = False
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
        Me.Cancel_Button.Visible = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(846, 606)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 26)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "閉じる"
        '
        'Tab_03
        '
        Me.Tab_03.Controls.Add(Me.TabPage4)
        Me.Tab_03.Controls.Add(Me.TabPage5)
        Me.Tab_03.Controls.Add(Me.TabPage6)
        Me.Tab_03.Controls.Add(Me.TabPage1)
        Me.Tab_03.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_03.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_03.Location = New System.Drawing.Point(7, 12)
        Me.Tab_03.Name = "Tab_03"
        Me.Tab_03.SelectedIndex = 0
        Me.Tab_03.Size = New System.Drawing.Size(936, 582)
        Me.Tab_03.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_03.TabIndex = 19
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.Panel8)
        Me.TabPage4.Controls.Add(Me.AeC_GRID6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 28)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(928, 550)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "液状化判定"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Info
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label98)
        Me.Panel8.Controls.Add(Me.Label134)
        Me.Panel8.Controls.Add(Me.Label135)
        Me.Panel8.Controls.Add(Me.Label136)
        Me.Panel8.Location = New System.Drawing.Point(516, 450)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(384, 90)
        Me.Panel8.TabIndex = 45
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
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.Btn_0301)
        Me.TabPage5.Controls.Add(Me.AeC_GRID7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 28)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(928, 550)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "地震動波形補正"
        '
        'Btn_0301
        '
        Me.Btn_0301.Location = New System.Drawing.Point(102, 450)
        Me.Btn_0301.Name = "Btn_0301"
        Me.Btn_0301.Size = New System.Drawing.Size(240, 36)
        Me.Btn_0301.TabIndex = 47
        Me.Btn_0301.Text = "せん断時刻歴の確認"
        Me.Btn_0301.UseVisualStyleBackColor = True
        Me.Btn_0301.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.Transparent
        Me.TabPage6.Controls.Add(Me.PictureBox9)
        Me.TabPage6.Controls.Add(Me.PictureBox8)
        Me.TabPage6.Controls.Add(Me.PictureBox7)
        Me.TabPage6.Controls.Add(Me.Pic_0301)
        Me.TabPage6.Controls.Add(Me.Pic_液状化予測)
        Me.TabPage6.Controls.Add(Me.Pic_液状化予測軸値)
        Me.TabPage6.Location = New System.Drawing.Point(4, 28)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(928, 550)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Ⅰ～Ⅳの判定図"
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(228, 480)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(121, 18)
        Me.PictureBox9.TabIndex = 5
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(24, 234)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(17, 64)
        Me.PictureBox8.TabIndex = 4
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(534, 30)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(373, 225)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 3
        Me.PictureBox7.TabStop = False
        '
        'Pic_0301
        '
        Me.Pic_0301.Image = CType(resources.GetObject("Pic_0301.Image"), System.Drawing.Image)
        Me.Pic_0301.Location = New System.Drawing.Point(516, 336)
        Me.Pic_0301.Name = "Pic_0301"
        Me.Pic_0301.Size = New System.Drawing.Size(35, 103)
        Me.Pic_0301.TabIndex = 2
        Me.Pic_0301.TabStop = False
        '
        'Pic_液状化予測
        '
        Me.Pic_液状化予測.BackColor = System.Drawing.Color.White
        Me.Pic_液状化予測.Location = New System.Drawing.Point(66, 36)
        Me.Pic_液状化予測.Margin = New System.Windows.Forms.Padding(0)
        Me.Pic_液状化予測.Name = "Pic_液状化予測"
        Me.Pic_液状化予測.Size = New System.Drawing.Size(421, 421)
        Me.Pic_液状化予測.TabIndex = 0
        Me.Pic_液状化予測.TabStop = False
        '
        'Pic_液状化予測軸値
        '
        Me.Pic_液状化予測軸値.Location = New System.Drawing.Point(6, 18)
        Me.Pic_液状化予測軸値.Margin = New System.Windows.Forms.Padding(0)
        Me.Pic_液状化予測軸値.Name = "Pic_液状化予測軸値"
        Me.Pic_液状化予測軸値.Size = New System.Drawing.Size(500, 500)
        Me.Pic_液状化予測軸値.TabIndex = 1
        Me.Pic_液状化予測軸値.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Gpb_d1501)
        Me.TabPage1.Controls.Add(Me.Gpb_d1502)
        Me.TabPage1.Controls.Add(Me.Btn_d1501)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Pic_せん断時刻歴)
        Me.TabPage1.Controls.Add(Me.Pic_せん断時刻歴軸値)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(928, 550)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "せん断時刻歴"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 396)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(312, 144)
        Me.GroupBox3.TabIndex = 51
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
        Me.Gpb_d1501.TabIndex = 0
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
        Me.Opb_d1502.TabIndex = 1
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
        Me.Opb_d1501.TabIndex = 0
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
        Me.Cmb_d1501.TabIndex = 2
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
        Me.Gpb_d1502.TabIndex = 1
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
        Me.Txt_d1502.TabIndex = 1
        Me.Txt_d1502.Text = "0"
        '
        'Txt_d1501
        '
        Me.Txt_d1501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_d1501.Location = New System.Drawing.Point(60, 24)
        Me.Txt_d1501.Name = "Txt_d1501"
        Me.Txt_d1501.Size = New System.Drawing.Size(54, 22)
        Me.Txt_d1501.TabIndex = 0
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(276, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 18)
        Me.Label1.TabIndex = 44
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'AeC_GRID6
        '
        Me.AeC_GRID6.AEC_Cell_Col_Flg = True
        Me.AeC_GRID6.AEC_Cell_EditFlg = True
        Me.AeC_GRID6.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID6.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID6.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID6.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID6.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID6.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID6.AEC_EnterFlg = False
        Me.AeC_GRID6.AEC_GridName = ""
        Me.AeC_GRID6.AEC_Gyo_CFlg = False
        Me.AeC_GRID6.AEC_Gyo_Nmax = 0
        Me.AeC_GRID6.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID6.AEC_HelpMsgFlag = False
        Me.AeC_GRID6.Aec_Img_Click_Flg = True
        Me.AeC_GRID6.AEC_Img_Enb_Change = CType(0, Byte)
        Me.AeC_GRID6.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID6.AEC_LeaveEv_Flg = CType(0, Short)
        Me.AeC_GRID6.AEC_LineMenuFlag = False
        Me.AeC_GRID6.AEC_LineNoFlag = False
        Me.AeC_GRID6.AEC_ReadOnly_Flg = False
        Me.AeC_GRID6.AEC_RowCount = 0
        Me.AeC_GRID6.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID6.AEC_Txt_Enb_Change = CType(0, Byte)
        Me.AeC_GRID6.AllowUserToAddRows = False
        Me.AeC_GRID6.AllowUserToDeleteRows = False
        Me.AeC_GRID6.AllowUserToResizeColumns = False
        Me.AeC_GRID6.AllowUserToResizeRows = False
        Me.AeC_GRID6.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.AeC_GRID6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID6.DefaultCellStyle = DataGridViewCellStyle12
        Me.AeC_GRID6.Location = New System.Drawing.Point(6, 12)
        Me.AeC_GRID6.Name = "AeC_GRID6"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID6.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.AeC_GRID6.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AeC_GRID6.RowTemplate.Height = 18
        Me.AeC_GRID6.ShowCellToolTips = False
        Me.AeC_GRID6.Size = New System.Drawing.Size(384, 420)
        Me.AeC_GRID6.TabIndex = 30
        '
        'AeC_GRID7
        '
        Me.AeC_GRID7.AEC_Cell_Col_Flg = True
        Me.AeC_GRID7.AEC_Cell_EditFlg = True
        Me.AeC_GRID7.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID7.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID7.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID7.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID7.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID7.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID7.AEC_EnterFlg = False
        Me.AeC_GRID7.AEC_GridName = ""
        Me.AeC_GRID7.AEC_Gyo_CFlg = False
        Me.AeC_GRID7.AEC_Gyo_Nmax = 0
        Me.AeC_GRID7.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID7.AEC_HelpMsgFlag = False
        Me.AeC_GRID7.Aec_Img_Click_Flg = True
        Me.AeC_GRID7.AEC_Img_Enb_Change = CType(0, Byte)
        Me.AeC_GRID7.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID7.AEC_LeaveEv_Flg = CType(0, Short)
        Me.AeC_GRID7.AEC_LineMenuFlag = False
        Me.AeC_GRID7.AEC_LineNoFlag = False
        Me.AeC_GRID7.AEC_ReadOnly_Flg = False
        Me.AeC_GRID7.AEC_RowCount = 0
        Me.AeC_GRID7.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID7.AEC_Txt_Enb_Change = CType(0, Byte)
        Me.AeC_GRID7.AllowUserToAddRows = False
        Me.AeC_GRID7.AllowUserToDeleteRows = False
        Me.AeC_GRID7.AllowUserToResizeColumns = False
        Me.AeC_GRID7.AllowUserToResizeRows = False
        Me.AeC_GRID7.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID7.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.AeC_GRID7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID7.DefaultCellStyle = DataGridViewCellStyle9
        Me.AeC_GRID7.Location = New System.Drawing.Point(6, 12)
        Me.AeC_GRID7.Name = "AeC_GRID7"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID7.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.AeC_GRID7.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AeC_GRID7.RowTemplate.Height = 18
        Me.AeC_GRID7.ShowCellToolTips = False
        Me.AeC_GRID7.Size = New System.Drawing.Size(384, 420)
        Me.AeC_GRID7.TabIndex = 31
        '
        'Dialog5
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(948, 652)
        Me.ControlBox = False
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Tab_03)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog5"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "液状化の判定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Tab_03.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_0301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_液状化予測, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_液状化予測軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Gpb_d1501.ResumeLayout(False)
        Me.Gpb_d1501.PerformLayout()
        Me.Gpb_d1502.ResumeLayout(False)
        Me.Gpb_d1502.PerformLayout()
        CType(Me.Pic_せん断時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_せん断時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Tab_03 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents AeC_GRID6 As Vb_DYNEQ7_SUB.AEC_GRID
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_0301 As System.Windows.Forms.Button
    Friend WithEvents AeC_GRID7 As Vb_DYNEQ7_SUB.AEC_GRID
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_0301 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_液状化予測 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_液状化予測軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Gpb_d1501 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_d1501 As System.Windows.Forms.Label
    Friend WithEvents Opb_d1502 As System.Windows.Forms.RadioButton
    Friend WithEvents Opb_d1501 As System.Windows.Forms.RadioButton
    Friend WithEvents Cmb_d1501 As System.Windows.Forms.ComboBox
    Friend WithEvents Gpb_d1502 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_d1504 As System.Windows.Forms.Label
    Friend WithEvents Lbl_d1503 As System.Windows.Forms.Label
    Friend WithEvents Lbl_d1502 As System.Windows.Forms.Label
    Friend WithEvents Txt_d1502 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_d1501 As System.Windows.Forms.TextBox
    Friend WithEvents Chk_d1501 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_d1501 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pic_せん断時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_せん断時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
