Imports AeCLIB1
Imports AeCLIB2
Imports AeCLIB3

Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_0106 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Txt_0116 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0115 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Txt_0114 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0113 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0112 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_0106 As System.Windows.Forms.Button
    Friend WithEvents AeC_GRID2 As AEC_GRID
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_0105 As System.Windows.Forms.Button
    Friend WithEvents AeC_GRID1 As AEC_GRID
    Friend WithEvents 照査用震度算出条件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Pic_漁港控え直杭3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_漁港控え直杭2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_漁港控え直杭1 As System.Windows.Forms.PictureBox
    Friend WithEvents Opt_0112 As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Pic_フィルター形状 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_フィルター軸値 As System.Windows.Forms.PictureBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_0138 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

    Public Structure flip33_para1
        Public para2 As Integer
        Public para3 As Integer
        Public para4 As Double
        Public para5 As Integer
        Public para6 As Integer
    End Structure
    Public Structure flip33_para2
        Public para1 As Double
        Public para2 As Double
    End Structure

End Class
