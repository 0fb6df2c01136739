<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog6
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog6))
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
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Pic_フィルター形状 = New System.Windows.Forms.PictureBox()
        Me.Pic_フィルター軸値 = New System.Windows.Forms.PictureBox()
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
        CType(Me.Pic_フィルター形状, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_フィルター軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(384, 542)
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
        Me.OK_Button.Location = New System.Drawing.Point(798, 552)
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
        Me.Tab_d101.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tab_d101.ItemSize = New System.Drawing.Size(160, 24)
        Me.Tab_d101.Location = New System.Drawing.Point(6, 6)
        Me.Tab_d101.Name = "Tab_d101"
        Me.Tab_d101.SelectedIndex = 0
        Me.Tab_d101.Size = New System.Drawing.Size(891, 536)
        Me.Tab_d101.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.Tab_d101.TabIndex = 20
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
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
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.Pic_フィルター形状)
        Me.TabPage4.Controls.Add(Me.Pic_フィルター軸値)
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
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(624, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(89, 15)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "フィルター形状"
        '
        'Pic_フィルター形状
        '
        Me.Pic_フィルター形状.BackColor = System.Drawing.Color.White
        Me.Pic_フィルター形状.Location = New System.Drawing.Point(540, 42)
        Me.Pic_フィルター形状.Name = "Pic_フィルター形状"
        Me.Pic_フィルター形状.Size = New System.Drawing.Size(270, 240)
        Me.Pic_フィルター形状.TabIndex = 26
        Me.Pic_フィルター形状.TabStop = False
        '
        'Pic_フィルター軸値
        '
        Me.Pic_フィルター軸値.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_フィルター軸値.Location = New System.Drawing.Point(492, 36)
        Me.Pic_フィルター軸値.Name = "Pic_フィルター軸値"
        Me.Pic_フィルター軸値.Size = New System.Drawing.Size(324, 282)
        Me.Pic_フィルター軸値.TabIndex = 27
        Me.Pic_フィルター軸値.TabStop = False
        '
        'Dialog6
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(901, 590)
        Me.ControlBox = False
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Tab_d101)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog6"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "処理波形表示"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Tab_d101.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Pic_加速度時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_加速度時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Pic_出力フーリエスペクトル軸名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力フーリエスペクトル, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力フーリエスペクトル軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_フィルター形状, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_フィルター軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Tab_d101 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents Pic_加速度時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_加速度時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Txt_0507 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Txt_0506 As System.Windows.Forms.TextBox
    Friend WithEvents Pic_出力フーリエスペクトル軸名称 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_出力フーリエスペクトル As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_出力フーリエスペクトル軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Pic_フィルター形状 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_フィルター軸値 As System.Windows.Forms.PictureBox
End Class
