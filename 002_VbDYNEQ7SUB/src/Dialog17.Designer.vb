<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog17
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Opt_0101 = New System.Windows.Forms.RadioButton()
        Me.Opt_0102 = New System.Windows.Forms.RadioButton()
        Me.Opt_0103 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Opt_0104 = New System.Windows.Forms.RadioButton()
        Me.Opt_0105 = New System.Windows.Forms.RadioButton()
        Me.Opt_0106 = New System.Windows.Forms.RadioButton()
        Me.Opt_0107 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(117, 186)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 34)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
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
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 26)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Opt_0101)
        Me.GroupBox1.Controls.Add(Me.Opt_0102)
        Me.GroupBox1.Controls.Add(Me.Opt_0103)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 60)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "小数点以下桁数"
        '
        'Opt_0101
        '
        Me.Opt_0101.AutoSize = True
        Me.Opt_0101.Location = New System.Drawing.Point(16, 26)
        Me.Opt_0101.Name = "Opt_0101"
        Me.Opt_0101.Size = New System.Drawing.Size(60, 19)
        Me.Opt_0101.TabIndex = 0
        Me.Opt_0101.Text = "1桁"
        '
        'Opt_0102
        '
        Me.Opt_0102.AutoSize = True
        Me.Opt_0102.Location = New System.Drawing.Point(106, 26)
        Me.Opt_0102.Name = "Opt_0102"
        Me.Opt_0102.Size = New System.Drawing.Size(60, 19)
        Me.Opt_0102.TabIndex = 1
        Me.Opt_0102.Text = "2桁"
        '
        'Opt_0103
        '
        Me.Opt_0103.AutoSize = True
        Me.Opt_0103.Location = New System.Drawing.Point(196, 26)
        Me.Opt_0103.Name = "Opt_0103"
        Me.Opt_0103.Size = New System.Drawing.Size(60, 19)
        Me.Opt_0103.TabIndex = 2
        Me.Opt_0103.Text = "3桁"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Opt_0104)
        Me.GroupBox2.Controls.Add(Me.Opt_0105)
        Me.GroupBox2.Controls.Add(Me.Opt_0106)
        Me.GroupBox2.Controls.Add(Me.Opt_0107)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 84)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 90)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "丸め方法"
        '
        'Opt_0104
        '
        Me.Opt_0104.AutoSize = True
        Me.Opt_0104.Location = New System.Drawing.Point(16, 26)
        Me.Opt_0104.Name = "Opt_0104"
        Me.Opt_0104.TabIndex = 0
        Me.Opt_0104.Text = "四捨五入"
        '
        'Opt_0105
        '
        Me.Opt_0105.AutoSize = True
        Me.Opt_0105.Location = New System.Drawing.Point(150, 26)
        Me.Opt_0105.Name = "Opt_0105"
        Me.Opt_0105.TabIndex = 1
        Me.Opt_0105.Text = "五捨五入"
        '
        'Opt_0106
        '
        Me.Opt_0106.AutoSize = True
        Me.Opt_0106.Location = New System.Drawing.Point(16, 56)
        Me.Opt_0106.Name = "Opt_0106"
        Me.Opt_0106.TabIndex = 2
        Me.Opt_0106.Text = "切り上げ"
        '
        'Opt_0107
        '
        Me.Opt_0107.AutoSize = True
        Me.Opt_0107.Location = New System.Drawing.Point(150, 56)
        Me.Opt_0107.Name = "Opt_0107"
        Me.Opt_0107.TabIndex = 3
        Me.Opt_0107.Text = "切り捨て"
        '
        'Dialog17
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(324, 232)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog17"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設計震度、帳票の表記方法"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Opt_0101 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_0102 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_0103 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Opt_0104 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_0105 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_0106 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_0107 As System.Windows.Forms.RadioButton
End Class
