<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSrial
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GrpSrial = New System.Windows.Forms.GroupBox()
        Me.TxtSrial = New System.Windows.Forms.TextBox()
        Me.LblSrial = New System.Windows.Forms.Label()
        Me.GrpMode = New System.Windows.Forms.GroupBox()
        Me.RdoMode4 = New System.Windows.Forms.RadioButton()
        Me.RdoMode3 = New System.Windows.Forms.RadioButton()
        Me.RdoMode2 = New System.Windows.Forms.RadioButton()
        Me.RdoMode1 = New System.Windows.Forms.RadioButton()
        Me.fraInfo = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPcno = New System.Windows.Forms.TextBox()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Avoid = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FLIP_NAVI = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpSrial.SuspendLayout()
        Me.GrpMode.SuspendLayout()
        Me.fraInfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(288, 358)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(220, 40)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(5, 5)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 30)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "登録"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(115, 5)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 30)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'GrpSrial
        '
        Me.GrpSrial.Controls.Add(Me.TxtSrial)
        Me.GrpSrial.Controls.Add(Me.LblSrial)
        Me.GrpSrial.Location = New System.Drawing.Point(24, 54)
        Me.GrpSrial.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpSrial.Name = "GrpSrial"
        Me.GrpSrial.Padding = New System.Windows.Forms.Padding(4)
        Me.GrpSrial.Size = New System.Drawing.Size(480, 66)
        Me.GrpSrial.TabIndex = 1
        Me.GrpSrial.TabStop = False
        '
        'TxtSrial
        '
        Me.TxtSrial.Location = New System.Drawing.Point(108, 25)
        Me.TxtSrial.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSrial.MaxLength = 12
        Me.TxtSrial.Name = "TxtSrial"
        Me.TxtSrial.Size = New System.Drawing.Size(297, 22)
        Me.TxtSrial.TabIndex = 0
        '
        'LblSrial
        '
        Me.LblSrial.AutoSize = True
        Me.LblSrial.Location = New System.Drawing.Point(24, 30)
        Me.LblSrial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSrial.Name = "LblSrial"
        Me.LblSrial.Size = New System.Drawing.Size(69, 15)
        Me.LblSrial.TabIndex = 0
        Me.LblSrial.Text = "シリアルNo"
        '
        'GrpMode
        '
        Me.GrpMode.Controls.Add(Me.RdoMode4)
        Me.GrpMode.Controls.Add(Me.RdoMode3)
        Me.GrpMode.Controls.Add(Me.RdoMode2)
        Me.GrpMode.Controls.Add(Me.RdoMode1)
        Me.GrpMode.Location = New System.Drawing.Point(24, 132)
        Me.GrpMode.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpMode.Name = "GrpMode"
        Me.GrpMode.Padding = New System.Windows.Forms.Padding(4)
        Me.GrpMode.Size = New System.Drawing.Size(189, 136)
        Me.GrpMode.TabIndex = 2
        Me.GrpMode.TabStop = False
        Me.GrpMode.Text = "認証方法"
        '
        'RdoMode4
        '
        Me.RdoMode4.AutoSize = True
        Me.RdoMode4.Location = New System.Drawing.Point(27, 29)
        Me.RdoMode4.Margin = New System.Windows.Forms.Padding(4)
        Me.RdoMode4.Name = "RdoMode4"
        Me.RdoMode4.Size = New System.Drawing.Size(70, 19)
        Me.RdoMode4.TabIndex = 3
        Me.RdoMode4.TabStop = True
        Me.RdoMode4.Text = "評価版"
        Me.RdoMode4.UseVisualStyleBackColor = True
        '
        'RdoMode3
        '
        Me.RdoMode3.AutoSize = True
        Me.RdoMode3.Location = New System.Drawing.Point(27, 54)
        Me.RdoMode3.Margin = New System.Windows.Forms.Padding(4)
        Me.RdoMode3.Name = "RdoMode3"
        Me.RdoMode3.Size = New System.Drawing.Size(131, 19)
        Me.RdoMode3.TabIndex = 2
        Me.RdoMode3.TabStop = True
        Me.RdoMode3.Text = "インターネット認証"
        Me.RdoMode3.UseVisualStyleBackColor = True
        '
        'RdoMode2
        '
        Me.RdoMode2.AutoSize = True
        Me.RdoMode2.Location = New System.Drawing.Point(89, 109)
        Me.RdoMode2.Margin = New System.Windows.Forms.Padding(4)
        Me.RdoMode2.Name = "RdoMode2"
        Me.RdoMode2.Size = New System.Drawing.Size(90, 19)
        Me.RdoMode2.TabIndex = 1
        Me.RdoMode2.TabStop = True
        Me.RdoMode2.Text = "ネットワーク"
        Me.RdoMode2.UseVisualStyleBackColor = True
        Me.RdoMode2.Visible = False
        '
        'RdoMode1
        '
        Me.RdoMode1.AutoSize = True
        Me.RdoMode1.Location = New System.Drawing.Point(89, 81)
        Me.RdoMode1.Margin = New System.Windows.Forms.Padding(4)
        Me.RdoMode1.Name = "RdoMode1"
        Me.RdoMode1.Size = New System.Drawing.Size(101, 19)
        Me.RdoMode1.TabIndex = 0
        Me.RdoMode1.TabStop = True
        Me.RdoMode1.Text = "スタンドアロン"
        Me.RdoMode1.UseVisualStyleBackColor = True
        Me.RdoMode1.Visible = False
        '
        'fraInfo
        '
        Me.fraInfo.Controls.Add(Me.Label1)
        Me.fraInfo.Controls.Add(Me.txtPcno)
        Me.fraInfo.Controls.Add(Me.txtPass)
        Me.fraInfo.Controls.Add(Me.lblPass)
        Me.fraInfo.Controls.Add(Me.txtID)
        Me.fraInfo.Controls.Add(Me.lblID)
        Me.fraInfo.Controls.Add(Me.txtName)
        Me.fraInfo.Controls.Add(Me.lblName)
        Me.fraInfo.Location = New System.Drawing.Point(228, 132)
        Me.fraInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.fraInfo.Name = "fraInfo"
        Me.fraInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.fraInfo.Size = New System.Drawing.Size(276, 136)
        Me.fraInfo.TabIndex = 3
        Me.fraInfo.TabStop = False
        Me.fraInfo.Text = "認証情報"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 104)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "識別番号"
        '
        'txtPcno
        '
        Me.txtPcno.Enabled = False
        Me.txtPcno.Location = New System.Drawing.Point(84, 100)
        Me.txtPcno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPcno.MaxLength = 0
        Me.txtPcno.Name = "txtPcno"
        Me.txtPcno.Size = New System.Drawing.Size(160, 22)
        Me.txtPcno.TabIndex = 5
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(84, 75)
        Me.txtPass.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPass.MaxLength = 0
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(160, 22)
        Me.txtPass.TabIndex = 2
        '
        'lblPass
        '
        Me.lblPass.AutoSize = True
        Me.lblPass.Location = New System.Drawing.Point(8, 80)
        Me.lblPass.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(64, 15)
        Me.lblPass.TabIndex = 5
        Me.lblPass.Text = "パスワード"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(84, 50)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtID.MaxLength = 0
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(160, 22)
        Me.txtID.TabIndex = 1
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(8, 54)
        Me.lblID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(69, 15)
        Me.lblID.TabIndex = 3
        Me.lblID.Text = "ユーザーID"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(84, 25)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(160, 22)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(8, 29)
        Me.lblName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(67, 15)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "利用者名"
        '
        'Avoid
        '
        Me.Avoid.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Avoid.Location = New System.Drawing.Point(24, 370)
        Me.Avoid.Margin = New System.Windows.Forms.Padding(4)
        Me.Avoid.Name = "Avoid"
        Me.Avoid.Size = New System.Drawing.Size(100, 30)
        Me.Avoid.TabIndex = 4
        Me.Avoid.Text = "認証回避"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(168, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 27)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ユーザー登録画面"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FLIP_NAVI)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 282)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 66)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "オプション機能"
        '
        'FLIP_NAVI
        '
        Me.FLIP_NAVI.AutoSize = True
        Me.FLIP_NAVI.Location = New System.Drawing.Point(27, 30)
        Me.FLIP_NAVI.Name = "FLIP_NAVI"
        Me.FLIP_NAVI.Size = New System.Drawing.Size(207, 19)
        Me.FLIP_NAVI.TabIndex = 0
        Me.FLIP_NAVI.Text = "FLIP解析ナビゲータを利用する"
        Me.FLIP_NAVI.UseVisualStyleBackColor = True
        '
        'FrmSrial
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(529, 410)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Avoid)
        Me.Controls.Add(Me.fraInfo)
        Me.Controls.Add(Me.GrpMode)
        Me.Controls.Add(Me.GrpSrial)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSrial"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ユーザー登録"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GrpSrial.ResumeLayout(False)
        Me.GrpSrial.PerformLayout()
        Me.GrpMode.ResumeLayout(False)
        Me.GrpMode.PerformLayout()
        Me.fraInfo.ResumeLayout(False)
        Me.fraInfo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents GrpSrial As GroupBox
    Friend WithEvents TxtSrial As TextBox
    Friend WithEvents LblSrial As Label
    Friend WithEvents GrpMode As GroupBox
    Friend WithEvents RdoMode2 As RadioButton
    Friend WithEvents RdoMode1 As RadioButton
    Friend WithEvents RdoMode3 As RadioButton
    Friend WithEvents fraInfo As GroupBox
    Friend WithEvents txtID As TextBox
    Friend WithEvents lblID As Label
    Friend WithEvents txtName As TextBox
    Friend WithEvents lblName As Label
    Friend WithEvents txtPass As TextBox
    Friend WithEvents lblPass As Label
    Friend WithEvents Avoid As Button
    Friend WithEvents txtPcno As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents RdoMode4 As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents FLIP_NAVI As CheckBox
End Class
