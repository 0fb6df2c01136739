<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog2))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Txt_0301 = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Chk_0300 = New System.Windows.Forms.CheckBox()
        Me.Pic_01 = New System.Windows.Forms.PictureBox()
        Me.AeC_GRID5 = New AEC_GRID()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Pic_02 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.Pic_01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AeC_GRID5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Pic_02, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(726, 431)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 34)
        Me.TableLayoutPanel1.TabIndex = 3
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
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label131)
        Me.GroupBox12.Controls.Add(Me.Txt_0301)
        Me.GroupBox12.Controls.Add(Me.Panel6)
        Me.GroupBox12.Location = New System.Drawing.Point(534, 204)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(390, 126)
        Me.GroupBox12.TabIndex = 1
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
        '
        'Txt_0301
        '
        Me.Txt_0301.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0301.Location = New System.Drawing.Point(276, 12)
        Me.Txt_0301.Name = "Txt_0301"
        Me.Txt_0301.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0301.TabIndex = 0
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
        Me.Label132.Location = New System.Drawing.Point(528, 19)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(107, 15)
        Me.Label132.TabIndex = 47
        Me.Label132.Text = "等価N値算定式"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Chk_0300)
        Me.Panel5.Location = New System.Drawing.Point(534, 36)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(390, 156)
        Me.Panel5.TabIndex = 0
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
        'Pic_01
        '
        Me.Pic_01.Image = My.Resources.Resources.等価N値
        Me.Pic_01.Location = New System.Drawing.Point(535, 37)
        Me.Pic_01.Name = "Pic_01"
        Me.Pic_01.Size = New System.Drawing.Size(340, 119)
        Me.Pic_01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_01.TabIndex = 49
        Me.Pic_01.TabStop = False
        '
        'AeC_GRID5
        '
        Me.AeC_GRID5.AEC_Cell_Col_Flg = True
        Me.AeC_GRID5.AEC_Cell_EditFlg = True
        Me.AeC_GRID5.AEC_Cell_MAX_Value = 0.0R
        Me.AeC_GRID5.AEC_Cell_MIN_Value = 0.0R
        Me.AeC_GRID5.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID5.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID5.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID5.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID5.AEC_EnterFlg = False
        Me.AeC_GRID5.AEC_GridName = ""
        Me.AeC_GRID5.AEC_Gyo_CFlg = False
        Me.AeC_GRID5.AEC_Gyo_Nmax = 0
        Me.AeC_GRID5.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID5.AEC_HelpMsgFlag = False
        Me.AeC_GRID5.Aec_Img_Click_Flg = True
        Me.AeC_GRID5.AEC_Img_Enb_Change = 0
        Me.AeC_GRID5.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID5.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID5.AEC_LineMenuFlag = False
        Me.AeC_GRID5.AEC_LineNoFlag = False
        Me.AeC_GRID5.AEC_ReadOnly_Flg = False
        Me.AeC_GRID5.AEC_RowCount = 0
        Me.AeC_GRID5.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID5.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID5.AllowUserToAddRows = False
        Me.AeC_GRID5.AllowUserToDeleteRows = False
        Me.AeC_GRID5.AllowUserToResizeColumns = False
        Me.AeC_GRID5.AllowUserToResizeRows = False
        Me.AeC_GRID5.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.AeC_GRID5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID5.DefaultCellStyle = DataGridViewCellStyle2
        Me.AeC_GRID5.Location = New System.Drawing.Point(12, 12)
        Me.AeC_GRID5.Name = "AeC_GRID5"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID5.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.AeC_GRID5.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AeC_GRID5.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.AeC_GRID5.RowTemplate.Height = 18
        Me.AeC_GRID5.ShowCellToolTips = False
        Me.AeC_GRID5.Size = New System.Drawing.Size(455, 402)
        Me.AeC_GRID5.TabIndex = 51
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(534, 342)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 66)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "土質諸元の初期化ルール"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 30)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(375, 19)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "FLIP解析ﾌｧｲﾙの読込み時に土質諸元の初期化をしない。"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Pic_02
        '
        Me.Pic_02.Image = CType(resources.GetObject("Pic_02.Image"), System.Drawing.Image)
        Me.Pic_02.Location = New System.Drawing.Point(535, 37)
        Me.Pic_02.Name = "Pic_02"
        Me.Pic_02.Size = New System.Drawing.Size(340, 119)
        Me.Pic_02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_02.TabIndex = 53
        Me.Pic_02.TabStop = False
        '
        'Dialog2
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(937, 479)
        Me.Controls.Add(Me.Pic_02)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AeC_GRID5)
        Me.Controls.Add(Me.Pic_01)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.Label132)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "液状化条件、土質諸元の設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.Pic_01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Pic_02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Pic_01 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Txt_0301 As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Chk_0300 As System.Windows.Forms.CheckBox
    Friend WithEvents AeC_GRID5 As AEC_GRID
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Pic_02 As System.Windows.Forms.PictureBox

End Class
