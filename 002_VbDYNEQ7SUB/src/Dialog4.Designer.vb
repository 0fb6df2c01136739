<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog4))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Tab_d101 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.Pic_加速度時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_加速度時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_0507 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txt_0506 = New System.Windows.Forms.TextBox()
        Me.Pic_出力フーリエスペクトル軸名称 = New System.Windows.Forms.PictureBox()
        Me.Pic_出力フーリエスペクトル = New System.Windows.Forms.PictureBox()
        Me.Pic_出力フーリエスペクトル軸値 = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.AeC_GRID1 = New AEC_GRID()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pic_せん断ひずみ = New System.Windows.Forms.PictureBox()
        Me.Pic_せん断ひずみ軸値 = New System.Windows.Forms.PictureBox()
        Me.Pic_せん断応力 = New System.Windows.Forms.PictureBox()
        Me.Pic_せん断応力軸値 = New System.Windows.Forms.PictureBox()
        Me.Pic_相対変位 = New System.Windows.Forms.PictureBox()
        Me.Pic_相対変位軸値 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Pic_絶対加速度 = New System.Windows.Forms.PictureBox()
        Me.Pic_絶対加速度軸値 = New System.Windows.Forms.PictureBox()
        Me.Btn_0502 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Tab_d101.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Pic_出力フーリエスペクトル軸名称, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力フーリエスペクトル, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_出力フーリエスペクトル軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.AeC_GRID1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Pic_せん断ひずみ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_せん断ひずみ軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_せん断応力, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_せん断応力軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_相対変位, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_相対変位軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_絶対加速度, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_絶対加速度軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(334, 548)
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
        Me.OK_Button.Location = New System.Drawing.Point(798, 554)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 26)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "閉じる"
        '
        'Tab_d101
        '
        Me.Tab_d101.Controls.Add(Me.TabPage3)
        Me.Tab_d101.Controls.Add(Me.TabPage4)
        Me.Tab_d101.Controls.Add(Me.TabPage1)
        Me.Tab_d101.Controls.Add(Me.TabPage2)
        Me.Tab_d101.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_d101.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_d101.Location = New System.Drawing.Point(6, 6)
        Me.Tab_d101.Name = "Tab_d101"
        Me.Tab_d101.SelectedIndex = 0
        Me.Tab_d101.Size = New System.Drawing.Size(891, 536)
        Me.Tab_d101.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_d101.TabIndex = 19
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Btn_0502)
        Me.TabPage3.Controls.Add(Me.lbl_title)
        Me.TabPage3.Controls.Add(Me.Pic_加速度時刻歴)
        Me.TabPage3.Controls.Add(Me.Pic_加速度時刻歴軸値)
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(883, 504)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "加速度時刻歴"
        '
        'lbl_title
        '
        Me.lbl_title.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_title.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_title.Location = New System.Drawing.Point(282, 18)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(288, 18)
        Me.lbl_title.TabIndex = 47
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic_加速度時刻歴
        '
        Me.Pic_加速度時刻歴.BackColor = System.Drawing.Color.White
        Me.Pic_加速度時刻歴.Location = New System.Drawing.Point(84, 40)
        Me.Pic_加速度時刻歴.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_加速度時刻歴.Name = "Pic_加速度時刻歴"
        Me.Pic_加速度時刻歴.Size = New System.Drawing.Size(690, 240)
        Me.Pic_加速度時刻歴.TabIndex = 45
        Me.Pic_加速度時刻歴.TabStop = False
        '
        'Pic_加速度時刻歴軸値
        '
        Me.Pic_加速度時刻歴軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_加速度時刻歴軸値.Location = New System.Drawing.Point(16, 13)
        Me.Pic_加速度時刻歴軸値.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_加速度時刻歴軸値.Name = "Pic_加速度時刻歴軸値"
        Me.Pic_加速度時刻歴軸値.Size = New System.Drawing.Size(776, 310)
        Me.Pic_加速度時刻歴軸値.TabIndex = 46
        Me.Pic_加速度時刻歴軸値.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.Pic_出力フーリエスペクトル軸名称)
        Me.TabPage4.Controls.Add(Me.Pic_出力フーリエスペクトル)
        Me.TabPage4.Controls.Add(Me.Pic_出力フーリエスペクトル軸値)
        Me.TabPage4.Location = New System.Drawing.Point(4, 28)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(883, 504)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "加速度フーリエスペクトル"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Txt_0507)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Txt_0506)
        Me.GroupBox2.Location = New System.Drawing.Point(492, 396)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(384, 78)
        Me.GroupBox2.TabIndex = 25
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
        Me.Pic_出力フーリエスペクトル軸名称.Location = New System.Drawing.Point(12, 156)
        Me.Pic_出力フーリエスペクトル軸名称.Name = "Pic_出力フーリエスペクトル軸名称"
        Me.Pic_出力フーリエスペクトル軸名称.Size = New System.Drawing.Size(16, 196)
        Me.Pic_出力フーリエスペクトル軸名称.TabIndex = 24
        Me.Pic_出力フーリエスペクトル軸名称.TabStop = False
        '
        'Pic_出力フーリエスペクトル
        '
        Me.Pic_出力フーリエスペクトル.BackColor = System.Drawing.Color.White
        Me.Pic_出力フーリエスペクトル.Location = New System.Drawing.Point(66, 42)
        Me.Pic_出力フーリエスペクトル.Name = "Pic_出力フーリエスペクトル"
        Me.Pic_出力フーリエスペクトル.Size = New System.Drawing.Size(380, 378)
        Me.Pic_出力フーリエスペクトル.TabIndex = 22
        Me.Pic_出力フーリエスペクトル.TabStop = False
        '
        'Pic_出力フーリエスペクトル軸値
        '
        Me.Pic_出力フーリエスペクトル軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_出力フーリエスペクトル軸値.Location = New System.Drawing.Point(6, 30)
        Me.Pic_出力フーリエスペクトル軸値.Name = "Pic_出力フーリエスペクトル軸値"
        Me.Pic_出力フーリエスペクトル軸値.Size = New System.Drawing.Size(460, 426)
        Me.Pic_出力フーリエスペクトル軸値.TabIndex = 23
        Me.Pic_出力フーリエスペクトル軸値.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.AeC_GRID1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(883, 504)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "応答一覧表"
        '
        'AeC_GRID1
        '
        Me.AeC_GRID1.AEC_Cell_Col_Flg = True
        Me.AeC_GRID1.AEC_Cell_EditFlg = True
        Me.AeC_GRID1.AEC_Cell_MAX_Value = 0.0R
        Me.AeC_GRID1.AEC_Cell_MIN_Value = 0.0R
        Me.AeC_GRID1.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID1.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID1.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID1.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID1.AEC_EnterFlg = False
        Me.AeC_GRID1.AEC_GridName = ""
        Me.AeC_GRID1.AEC_Gyo_CFlg = False
        Me.AeC_GRID1.AEC_Gyo_Nmax = 0
        Me.AeC_GRID1.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID1.AEC_HelpMsgFlag = False
        Me.AeC_GRID1.Aec_Img_Click_Flg = True
        Me.AeC_GRID1.AEC_Img_Enb_Change = 0
        Me.AeC_GRID1.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID1.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID1.AEC_LineMenuFlag = False
        Me.AeC_GRID1.AEC_LineNoFlag = False
        Me.AeC_GRID1.AEC_ReadOnly_Flg = False
        Me.AeC_GRID1.AEC_RowCount = 0
        Me.AeC_GRID1.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID1.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID1.AllowUserToAddRows = False
        Me.AeC_GRID1.AllowUserToDeleteRows = False
        Me.AeC_GRID1.AllowUserToResizeColumns = False
        Me.AeC_GRID1.AllowUserToResizeRows = False
        Me.AeC_GRID1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.AeC_GRID1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID1.DefaultCellStyle = DataGridViewCellStyle2
        Me.AeC_GRID1.Location = New System.Drawing.Point(6, 12)
        Me.AeC_GRID1.Name = "AeC_GRID1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.AeC_GRID1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AeC_GRID1.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.AeC_GRID1.RowTemplate.Height = 18
        Me.AeC_GRID1.ShowCellToolTips = False
        Me.AeC_GRID1.Size = New System.Drawing.Size(768, 480)
        Me.AeC_GRID1.TabIndex = 29
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Pic_せん断ひずみ)
        Me.TabPage2.Controls.Add(Me.Pic_せん断ひずみ軸値)
        Me.TabPage2.Controls.Add(Me.Pic_せん断応力)
        Me.TabPage2.Controls.Add(Me.Pic_せん断応力軸値)
        Me.TabPage2.Controls.Add(Me.Pic_相対変位)
        Me.TabPage2.Controls.Add(Me.Pic_相対変位軸値)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Pic_絶対加速度)
        Me.TabPage2.Controls.Add(Me.Pic_絶対加速度軸値)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(883, 504)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "応答結果図"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 45)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "標" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "高" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(m)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(738, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 15)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "せん断ひずみ(%)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(522, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 15)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "せん断応力(kN/m2)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(330, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 15)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "相対変位(cm)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(114, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "絶対加速度(gal)"
        '
        'Pic_せん断ひずみ
        '
        Me.Pic_せん断ひずみ.BackColor = System.Drawing.Color.White
        Me.Pic_せん断ひずみ.Location = New System.Drawing.Point(726, 66)
        Me.Pic_せん断ひずみ.Name = "Pic_せん断ひずみ"
        Me.Pic_せん断ひずみ.Size = New System.Drawing.Size(138, 420)
        Me.Pic_せん断ひずみ.TabIndex = 40
        Me.Pic_せん断ひずみ.TabStop = False
        '
        'Pic_せん断ひずみ軸値
        '
        Me.Pic_せん断ひずみ軸値.Location = New System.Drawing.Point(678, 42)
        Me.Pic_せん断ひずみ軸値.Name = "Pic_せん断ひずみ軸値"
        Me.Pic_せん断ひずみ軸値.Size = New System.Drawing.Size(198, 456)
        Me.Pic_せん断ひずみ軸値.TabIndex = 41
        Me.Pic_せん断ひずみ軸値.TabStop = False
        '
        'Pic_せん断応力
        '
        Me.Pic_せん断応力.BackColor = System.Drawing.Color.White
        Me.Pic_せん断応力.Location = New System.Drawing.Point(516, 66)
        Me.Pic_せん断応力.Name = "Pic_せん断応力"
        Me.Pic_せん断応力.Size = New System.Drawing.Size(138, 420)
        Me.Pic_せん断応力.TabIndex = 38
        Me.Pic_せん断応力.TabStop = False
        '
        'Pic_せん断応力軸値
        '
        Me.Pic_せん断応力軸値.Location = New System.Drawing.Point(468, 42)
        Me.Pic_せん断応力軸値.Name = "Pic_せん断応力軸値"
        Me.Pic_せん断応力軸値.Size = New System.Drawing.Size(198, 456)
        Me.Pic_せん断応力軸値.TabIndex = 39
        Me.Pic_せん断応力軸値.TabStop = False
        '
        'Pic_相対変位
        '
        Me.Pic_相対変位.BackColor = System.Drawing.Color.White
        Me.Pic_相対変位.Location = New System.Drawing.Point(306, 66)
        Me.Pic_相対変位.Name = "Pic_相対変位"
        Me.Pic_相対変位.Size = New System.Drawing.Size(138, 420)
        Me.Pic_相対変位.TabIndex = 36
        Me.Pic_相対変位.TabStop = False
        '
        'Pic_相対変位軸値
        '
        Me.Pic_相対変位軸値.Location = New System.Drawing.Point(258, 42)
        Me.Pic_相対変位軸値.Name = "Pic_相対変位軸値"
        Me.Pic_相対変位軸値.Size = New System.Drawing.Size(198, 456)
        Me.Pic_相対変位軸値.TabIndex = 37
        Me.Pic_相対変位軸値.TabStop = False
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
        'Pic_絶対加速度
        '
        Me.Pic_絶対加速度.BackColor = System.Drawing.Color.White
        Me.Pic_絶対加速度.Location = New System.Drawing.Point(96, 66)
        Me.Pic_絶対加速度.Name = "Pic_絶対加速度"
        Me.Pic_絶対加速度.Size = New System.Drawing.Size(138, 420)
        Me.Pic_絶対加速度.TabIndex = 31
        Me.Pic_絶対加速度.TabStop = False
        '
        'Pic_絶対加速度軸値
        '
        Me.Pic_絶対加速度軸値.Location = New System.Drawing.Point(48, 42)
        Me.Pic_絶対加速度軸値.Name = "Pic_絶対加速度軸値"
        Me.Pic_絶対加速度軸値.Size = New System.Drawing.Size(198, 456)
        Me.Pic_絶対加速度軸値.TabIndex = 33
        Me.Pic_絶対加速度軸値.TabStop = False
        '
        'Btn_0502
        '
        Me.Btn_0502.Location = New System.Drawing.Point(18, 336)
        Me.Btn_0502.Name = "Btn_0502"
        Me.Btn_0502.Size = New System.Drawing.Size(132, 42)
        Me.Btn_0502.TabIndex = 48
        Me.Btn_0502.Text = "名前を付けて保存"
        Me.Btn_0502.UseVisualStyleBackColor = True
        '
        'Dialog4
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(902, 596)
        Me.ControlBox = False
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Tab_d101)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog4"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "解析結果"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Tab_d101.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Pic_出力フーリエスペクトル軸名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力フーリエスペクトル, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力フーリエスペクトル軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.AeC_GRID1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Pic_せん断ひずみ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_せん断ひずみ軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_せん断応力, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_せん断応力軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_相対変位, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_相対変位軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_絶対加速度, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_絶対加速度軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Tab_d101 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents AeC_GRID1 As AEC_GRID
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pic_せん断ひずみ As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_せん断ひずみ軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_せん断応力 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_せん断応力軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_相対変位 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_相対変位軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Pic_絶対加速度 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_絶対加速度軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents Pic_加速度時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_加速度時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Txt_0507 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Txt_0506 As System.Windows.Forms.TextBox
    Friend WithEvents Pic_出力フーリエスペクトル軸名称 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_出力フーリエスペクトル As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_出力フーリエスペクトル軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_0502 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
