<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Tab_d101 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.AeC_GRID1 = New Vb_DYNEQ7_SUB.AEC_GRID()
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
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Pic_伝達関数 = New System.Windows.Forms.PictureBox()
        Me.Pic_伝達関数軸値 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Btn_Trans = New System.Windows.Forms.Button()
        Me.Tab_d101.SuspendLayout()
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
        Me.TabPage3.SuspendLayout()
        CType(Me.Pic_伝達関数, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_伝達関数軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(804, 571)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 26)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "閉じる"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(708, 571)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 26)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        Me.Cancel_Button.Visible = False
        '
        'Tab_d101
        '
        Me.Tab_d101.Controls.Add(Me.TabPage1)
        Me.Tab_d101.Controls.Add(Me.TabPage2)
        Me.Tab_d101.Controls.Add(Me.TabPage3)
        Me.Tab_d101.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_d101.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_d101.Location = New System.Drawing.Point(6, 6)
        Me.Tab_d101.Name = "Tab_d101"
        Me.Tab_d101.SelectedIndex = 0
        Me.Tab_d101.Size = New System.Drawing.Size(891, 536)
        Me.Tab_d101.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_d101.TabIndex = 18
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
        Me.AeC_GRID1.AEC_Cell_MAX_Value = 0.0!
        Me.AeC_GRID1.AEC_Cell_MIN_Value = 0.0!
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
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Btn_Trans)
        Me.TabPage3.Controls.Add(Me.Pic_伝達関数)
        Me.TabPage3.Controls.Add(Me.Pic_伝達関数軸値)
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(883, 504)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "伝達関数"
        '
        'Pic_伝達関数
        '
        Me.Pic_伝達関数.BackColor = System.Drawing.Color.White
        Me.Pic_伝達関数.Location = New System.Drawing.Point(72, 24)
        Me.Pic_伝達関数.Name = "Pic_伝達関数"
        Me.Pic_伝達関数.Size = New System.Drawing.Size(380, 378)
        Me.Pic_伝達関数.TabIndex = 7
        Me.Pic_伝達関数.TabStop = False
        '
        'Pic_伝達関数軸値
        '
        Me.Pic_伝達関数軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_伝達関数軸値.Location = New System.Drawing.Point(12, 12)
        Me.Pic_伝達関数軸値.Name = "Pic_伝達関数軸値"
        Me.Pic_伝達関数軸値.Size = New System.Drawing.Size(460, 426)
        Me.Pic_伝達関数軸値.TabIndex = 8
        Me.Pic_伝達関数軸値.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Location = New System.Drawing.Point(12, 552)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(515, 48)
        Me.Panel2.TabIndex = 44
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.Red
        Me.CheckBox1.Location = New System.Drawing.Point(114, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(323, 19)
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = "概略値の要因となる項目を赤色で帳票出力する。"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Red
        Me.Label45.Location = New System.Drawing.Point(6, 6)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(502, 15)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "1%を超える最大ひずみや5%を超える収束誤差のある解析結果は概略値を示します。"
        '
        'Btn_Trans
        '
        Me.Btn_Trans.Location = New System.Drawing.Point(492, 24)
        Me.Btn_Trans.Name = "Btn_Trans"
        Me.Btn_Trans.Size = New System.Drawing.Size(132, 42)
        Me.Btn_Trans.TabIndex = 9
        Me.Btn_Trans.Text = "名前を付けて保存"
        Me.Btn_Trans.UseVisualStyleBackColor = True
        '
        'Dialog1
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(903, 614)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Tab_d101)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "解析結果-応答一覧"
        Me.Tab_d101.ResumeLayout(False)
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
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Pic_伝達関数, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_伝達関数軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Tab_d101 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents AeC_GRID1 As Vb_DYNEQ7_SUB.AEC_GRID
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Pic_絶対加速度 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_絶対加速度軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Pic_せん断ひずみ As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_せん断ひずみ軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_せん断応力 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_せん断応力軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_相対変位 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_相対変位軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Pic_伝達関数 As PictureBox
    Friend WithEvents Pic_伝達関数軸値 As PictureBox
    Friend WithEvents Btn_Trans As Button
End Class
