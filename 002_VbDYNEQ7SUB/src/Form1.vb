' Declares the state of a Windows Forms form as fields only. There are public switches, counters
' and path strings, private Bitmap fields, a few private working values, and designer-created
' control references. The designer attribute marks the class as designer-maintained. Every field
' starts at its type's default value until some code assigns it: False, 0 or Nothing.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public fields can be read and written by any code that holds a reference to this form. The
    ''' Boolean fields start as False, the Integer fields as 0, and the String paths as Nothing
    ''' rather than an empty string.
    ''' </summary>
    Public FILTER_SW As Boolean
    Public FLIP_EKI As Integer
    Public FLIP_SW As Boolean
    Public tab_no As Integer
    Public GH_path As String
    Public File_path As String
    Public Wave_path As String
    Public READ_SW As Boolean
    Public FLIP_path As String
    Public Form3_Load_sw As Boolean

    ''' <summary>
    ''' Dim at class level makes these Bitmap fields Private. Each one is Nothing until an image is
    ''' assigned. A Bitmap holds GDI+ resources, so the code that replaces one owns disposing the
    ''' one it replaces.
    ''' </summary>
    Dim bmap_材料特性 As Bitmap
    Dim bmap_せん断ひずみ As Bitmap
    Dim bmap_剛性比 As Bitmap
    Dim bmap_減衰定数 As Bitmap
    Dim bmap_柱状図 As Bitmap

    ''' <summary>
    ''' From here on, most image fields come in pairs: one name, plus the same name followed by 軸値.
    ''' When you add or remove one of a pair, do the same to the other.
    ''' </summary>
    Dim bmap_入力地震波 As Bitmap
    Dim bmap_入力地震波軸値 As Bitmap
    Dim bmap_入力応答スペクトル As Bitmap
    Dim bmap_入力応答スペクトル軸値 As Bitmap
    Dim bmap_出力地震波 As Bitmap
    Dim bmap_出力地震波軸値 As Bitmap
    Dim bmap_出力応答スペクトル As Bitmap
    Dim bmap_出力応答スペクトル軸値 As Bitmap
    Dim bmap_出力フーリエスペクトル As Bitmap
    Dim bmap_出力フーリエスペクトル軸値 As Bitmap
    Dim bmap_液状化予測 As Bitmap
    Dim bmap_液状化予測軸値 As Bitmap

    ''' <summary>
    ''' AG4_cnt is private and starts at 0.
    ''' </summary>
    Private AG4_cnt As Integer
    Dim bmap_フィルター形状 As Bitmap
    Dim bmap_フィルター軸値 As Bitmap
    ''' <summary>
    ''' dat is declared without bounds, so it stays Nothing until it is given an array. Indexing it
    ''' or reading its Length before then throws a NullReferenceException.
    ''' </summary>
    Dim dat() As Double
    Dim pcnt As Integer
    Dim bmap_せん断時刻歴 As Bitmap
    Dim bmap_せん断時刻歴軸値 As Bitmap
    Public AUTO_SW As Boolean

    ''' <summary>
    ''' FormWindowState.Normal has the value 0, so this field reads as Normal until it is assigned.
    ''' </summary>
    Private preWindowState As FormWindowState
    ''' <summary>
    ''' In Visual Basic, the As clause applies to every name in the list, so F_para1 and F_para2 are
    ''' both Integer and both start at 0.
    ''' </summary>
    Public F_para1, F_para2 As Integer

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes handlers declared with a Handles clause follow whatever instance the field
    ''' holds. Assigning a new grid rewires them, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents AeC_GRID3 As AEC_GRID
    Friend WithEvents AeC_GRID4 As AEC_GRID
    ''' <summary>
    ''' These PictureBox fields are Friend, so other code in the same assembly can reach them.
    ''' </summary>
    Friend WithEvents Pic_自立矢板2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_控え組杭3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_控え組杭2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_控え直杭3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_控え直杭2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_係船岸3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_係船岸2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_防波堤 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_セル式2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_セル式3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_漁港 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_二重矢板1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_自立矢板1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_控え組杭1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_控え直杭1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_係船岸土留め As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_係船岸1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_防波堤マット有 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_セル式1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_防波堤マット無 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Each GroupBox field here is followed by text box and label fields.
    ''' </summary>
    Friend WithEvents Gpb_横桟橋 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_0137 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0135 As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Txt_0134 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0133 As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Txt_0132 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0131 As System.Windows.Forms.TextBox
    Friend WithEvents Gpb_セル式 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_0119 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Txt_0123 As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    ''' <summary>
    ''' The labels named Lbl_ with a number sit among the plainly numbered Label fields.
    ''' </summary>
    Friend WithEvents Lbl_0109 As System.Windows.Forms.Label
    Friend WithEvents Lbl_0108 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Txt_0122 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0121 As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Txt_0120 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0118 As System.Windows.Forms.TextBox
    Friend WithEvents Gpb_重力式防波堤 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_0124 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_gm0090 As System.Windows.Forms.Label
    ''' <summary>
    ''' Chk_0103 is the only CheckBox among these fields.
    ''' </summary>
    Friend WithEvents Chk_0103 As System.Windows.Forms.CheckBox
    Friend WithEvents Gpb_重力式係船岸 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label

End Class
