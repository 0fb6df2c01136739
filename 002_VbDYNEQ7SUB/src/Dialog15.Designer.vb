<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog15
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Pic_せん断時刻歴 = New System.Windows.Forms.PictureBox()
        Me.Pic_せん断時刻歴軸値 = New System.Windows.Forms.PictureBox()
        Me.Cmb_d1501 = New System.Windows.Forms.ComboBox()
        Me.Opb_d1501 = New System.Windows.Forms.RadioButton()
        Me.Opb_d1502 = New System.Windows.Forms.RadioButton()
        Me.Txt_d1501 = New System.Windows.Forms.TextBox()
        Me.Txt_d1502 = New System.Windows.Forms.TextBox()
        Me.Chk_d1501 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_d1501 = New System.Windows.Forms.Button()
        Me.Gpb_d1502 = New System.Windows.Forms.GroupBox()
        Me.Lbl_d1504 = New System.Windows.Forms.Label()
        Me.Lbl_d1503 = New System.Windows.Forms.Label()
        Me.Lbl_d1502 = New System.Windows.Forms.Label()
        Me.Lbl_d1501 = New System.Windows.Forms.Label()
        Me.Gpb_d1501 = New System.Windows.Forms.GroupBox()
        CType(Me.Pic_せん断時刻歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_せん断時刻歴軸値, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_d1502.SuspendLayout()
        Me.Gpb_d1501.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(702, 408)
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
        Me.Cancel_Button.Location = New System.Drawing.Point(540, 408)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 26)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        Me.Cancel_Button.Visible = False
        '
        'Pic_せん断時刻歴
        '
        Me.Pic_せん断時刻歴.BackColor = System.Drawing.Color.White
        Me.Pic_せん断時刻歴.Location = New System.Drawing.Point(84, 42)
        Me.Pic_せん断時刻歴.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_せん断時刻歴.Name = "Pic_せん断時刻歴"
        Me.Pic_せん断時刻歴.Size = New System.Drawing.Size(690, 240)
        Me.Pic_せん断時刻歴.TabIndex = 1
        Me.Pic_せん断時刻歴.TabStop = False
        '
        'Pic_せん断時刻歴軸値
        '
        Me.Pic_せん断時刻歴軸値.BackColor = System.Drawing.Color.Gainsboro
        Me.Pic_せん断時刻歴軸値.Location = New System.Drawing.Point(16, 15)
        Me.Pic_せん断時刻歴軸値.Margin = New System.Windows.Forms.Padding(4)
        Me.Pic_せん断時刻歴軸値.Name = "Pic_せん断時刻歴軸値"
        Me.Pic_せん断時刻歴軸値.Size = New System.Drawing.Size(776, 310)
        Me.Pic_せん断時刻歴軸値.TabIndex = 2
        Me.Pic_せん断時刻歴軸値.TabStop = False
        '
        'Cmb_d1501
        '
        Me.Cmb_d1501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmb_d1501.FormattingEnabled = True
        Me.Cmb_d1501.Location = New System.Drawing.Point(168, 24)
        Me.Cmb_d1501.Name = "Cmb_d1501"
        Me.Cmb_d1501.Size = New System.Drawing.Size(132, 23)
        Me.Cmb_d1501.TabIndex = 3
        '
        'Opb_d1501
        '
        Me.Opb_d1501.AutoSize = True
        Me.Opb_d1501.Checked = True
        Me.Opb_d1501.Location = New System.Drawing.Point(24, 18)
        Me.Opb_d1501.Name = "Opb_d1501"
        Me.Opb_d1501.Size = New System.Drawing.Size(87, 19)
        Me.Opb_d1501.TabIndex = 4
        Me.Opb_d1501.TabStop = True
        Me.Opb_d1501.Text = "波形タイプ"
        Me.Opb_d1501.UseVisualStyleBackColor = True
        '
        'Opb_d1502
        '
        Me.Opb_d1502.AutoSize = True
        Me.Opb_d1502.Location = New System.Drawing.Point(24, 36)
        Me.Opb_d1502.Name = "Opb_d1502"
        Me.Opb_d1502.Size = New System.Drawing.Size(92, 19)
        Me.Opb_d1502.TabIndex = 5
        Me.Opb_d1502.Text = "0.65τmax"
        Me.Opb_d1502.UseVisualStyleBackColor = True
        '
        'Txt_d1501
        '
        Me.Txt_d1501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_d1501.Location = New System.Drawing.Point(60, 24)
        Me.Txt_d1501.Name = "Txt_d1501"
        Me.Txt_d1501.Size = New System.Drawing.Size(54, 22)
        Me.Txt_d1501.TabIndex = 6
        Me.Txt_d1501.Text = "0"
        '
        'Txt_d1502
        '
        Me.Txt_d1502.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_d1502.Location = New System.Drawing.Point(180, 24)
        Me.Txt_d1502.Name = "Txt_d1502"
        Me.Txt_d1502.Size = New System.Drawing.Size(54, 22)
        Me.Txt_d1502.TabIndex = 7
        Me.Txt_d1502.Text = "0"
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(282, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 18)
        Me.Label1.TabIndex = 9
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_d1501
        '
        Me.Btn_d1501.Location = New System.Drawing.Point(18, 348)
        Me.Btn_d1501.Name = "Btn_d1501"
        Me.Btn_d1501.Size = New System.Drawing.Size(84, 36)
        Me.Btn_d1501.TabIndex = 39
        Me.Btn_d1501.Text = "Excel出力"
        Me.Btn_d1501.UseVisualStyleBackColor = True
        '
        'Gpb_d1502
        '
        Me.Gpb_d1502.Controls.Add(Me.Lbl_d1504)
        Me.Gpb_d1502.Controls.Add(Me.Lbl_d1503)
        Me.Gpb_d1502.Controls.Add(Me.Lbl_d1502)
        Me.Gpb_d1502.Controls.Add(Me.Txt_d1502)
        Me.Gpb_d1502.Controls.Add(Me.Txt_d1501)
        Me.Gpb_d1502.Controls.Add(Me.Chk_d1501)
        Me.Gpb_d1502.Location = New System.Drawing.Point(438, 336)
        Me.Gpb_d1502.Name = "Gpb_d1502"
        Me.Gpb_d1502.Size = New System.Drawing.Size(354, 60)
        Me.Gpb_d1502.TabIndex = 40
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
        'Lbl_d1501
        '
        Me.Lbl_d1501.AutoSize = True
        Me.Lbl_d1501.Location = New System.Drawing.Point(138, 30)
        Me.Lbl_d1501.Name = "Lbl_d1501"
        Me.Lbl_d1501.Size = New System.Drawing.Size(28, 15)
        Me.Lbl_d1501.TabIndex = 12
        Me.Lbl_d1501.Text = "No."
        '
        'Gpb_d1501
        '
        Me.Gpb_d1501.Controls.Add(Me.Lbl_d1501)
        Me.Gpb_d1501.Controls.Add(Me.Opb_d1502)
        Me.Gpb_d1501.Controls.Add(Me.Opb_d1501)
        Me.Gpb_d1501.Controls.Add(Me.Cmb_d1501)
        Me.Gpb_d1501.Location = New System.Drawing.Point(114, 336)
        Me.Gpb_d1501.Name = "Gpb_d1501"
        Me.Gpb_d1501.Size = New System.Drawing.Size(312, 60)
        Me.Gpb_d1501.TabIndex = 41
        Me.Gpb_d1501.TabStop = False
        Me.Gpb_d1501.Text = "表示対象"
        '
        'Dialog15
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(810, 444)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Gpb_d1501)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Gpb_d1502)
        Me.Controls.Add(Me.Btn_d1501)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Pic_せん断時刻歴)
        Me.Controls.Add(Me.Pic_せん断時刻歴軸値)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog15"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "せん断応力時刻歴"
        CType(Me.Pic_せん断時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_せん断時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_d1502.ResumeLayout(False)
        Me.Gpb_d1502.PerformLayout()
        Me.Gpb_d1501.ResumeLayout(False)
        Me.Gpb_d1501.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Pic_せん断時刻歴 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_せん断時刻歴軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Cmb_d1501 As System.Windows.Forms.ComboBox
    Friend WithEvents Opb_d1501 As System.Windows.Forms.RadioButton
    Friend WithEvents Opb_d1502 As System.Windows.Forms.RadioButton
    Friend WithEvents Txt_d1501 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_d1502 As System.Windows.Forms.TextBox
    Friend WithEvents Chk_d1501 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Btn_d1501 As Button
    Friend WithEvents Gpb_d1502 As GroupBox
    Friend WithEvents Lbl_d1504 As Label
    Friend WithEvents Lbl_d1503 As Label
    Friend WithEvents Lbl_d1502 As Label
    Friend WithEvents Lbl_d1501 As Label
    Friend WithEvents Gpb_d1501 As GroupBox
End Class
