' Enables or disables Form1's save, print, recent-file and calculation commands according to the
' license mode in Protect.SP_MODE. The mode is read at call time, so the menus follow a later
' change of SP_MODE only when the routine runs again.
Option Strict Off
Option Explicit On
Imports AECLicense2.Functions      ''プロテクト用（アルファベット入力）
Imports AECLicense2
Imports VB = Microsoft.VisualBasic

Public Module sppckmnu
    '-------------------------------------------------------------------------------
    '　機能：レベル（有効、無効）チェック
    '　引数：Nothing
    '　戻値：Nothing
    '-------------------------------------------------------------------------------
    Public Sub Sp_Pro_Menu_Check()
        Dim fLvFl As Boolean

        ' A mode of -1 disables every listed item and first shows the evaluation-mode notice,
        ' while any other value enables them all.
        Select Case Protect.SP_MODE
            Case Is = -1 ''評価版（見積）
                fLvFl = False
            Case Else
                fLvFl = True
        End Select
        ''メニュー選択を無効にする
        If Protect.SP_MODE = -1 Then
            MsgBox("本システムは、評価版モードで動作します。" & vbCrLf & _
                   "モードを変更するには、『ヘルプ』－『バージョン情報』－『ユーザー登録』で設定を行ってください。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "評価版")
        End If
        '-------------------------------------------------------------------------------

        Form1.MenuItem_Save.Enabled = fLvFl
        Form1.MenuItem_SaveAs.Enabled = fLvFl
        Form1.MenuItem_Print.Enabled = fLvFl
        Form1.MenuItem_RecentFile00.Enabled = fLvFl
        Form1.MenuItem_RecentFile01.Enabled = fLvFl
        Form1.MenuItem_RecentFile02.Enabled = fLvFl
        Form1.MenuItem_RecentFile03.Enabled = fLvFl
        Form1.MenuItem_RecentFile04.Enabled = fLvFl
        Form1.計算ToolStripMenuItem.Enabled = fLvFl
        ' Toolbar buttons 3 to 5 follow the same flag as the menu items.
        Form1.ToolStripButton3.Enabled = fLvFl
        Form1.ToolStripButton4.Enabled = fLvFl
        Form1.ToolStripButton5.Enabled = fLvFl

    End Sub
End Module
