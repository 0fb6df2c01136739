' Handles the main form's menu and toolbar commands: printing, new, open-recent and save, the wave
' analysis dialogs, help and web links, version updates and shutdown. Most commands follow one
' sequence. They set the current directory to DYN_PATH, push the screen's conditions out through
' the four put_*_jk calls, and write a working "EDT" snapshot with savefile. chk_data then
' compares that snapshot against the "ORG" baseline to detect unsaved edits. After a load or save,
' the set_*_jk calls refresh the screen and a new "ORG" baseline is written. External programs are
' polled in a loop until they exit, and recent-file names are kept in the registry and shown on
' five menu items.
Imports System.Math
Imports System.IO
Imports System.Text
Imports System.Diagnostics.FileVersionInfo
Imports System.Diagnostics.Process
Imports System.Resources

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "public定義(Form内)"
#End Region

#Region "private定義"
#End Region

#Region "プロジェクト終了宣言"
#End Region

#Region "メニュー-印刷クリック"
    Private Sub MenuItem_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Print.Click
        Dim a As Integer
        ' The relative names checked below ("FLIP解析\FF.1", "DYN_JKN.CAL") and the viewer started
        ' later are resolved against the current directory, so both the drive and the folder are
        ' switched to DYN_PATH first.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' With the Tsb_06 button visible, the presence of the result file under FLIP解析 decides
        ' whether anything was calculated. Dir returns an empty string when no file matches, and
        ' then the command stops with a message.
        If Tsb_06.Visible = True Then
            If Dir("FLIP解析\FF.1", FileAttribute.Normal) = "" Then
                MsgBox("未計算の為、印刷する帳票はありません。", MsgBoxStyle.Information, "帳票印刷")
                Exit Sub
            End If
        End If

        ' The screen values are written to the "EDT" snapshot before the second check, so chk_data
        ' can compare the last calculation's "CAL" snapshot with what is on screen now.
        Call put_kihon_jk()
        Call put_dosou_jk()
        Call put_ekijyo_jk()
        Call put_jnami_jk()
        Call savefile("EDT", 1, a)

        If Tsb_06.Visible = False Then
            If Dir("DYN_JKN.CAL", FileAttribute.Normal) = "" Then
                MsgBox("未計算の為、印刷する帳票はありません。", MsgBoxStyle.Information, "帳票印刷")
                Exit Sub
            End If

            ' A True result is only a warning; printing still goes ahead with the results of the
            ' previous calculation.
            If chk_data("CAL", "EDT") = True Then
                MsgBox("前回の計算よりデータが更新されています。" & vbCrLf & _
                       "前回の計算結果の印刷を行います。", MsgBoxStyle.Information, "帳票印刷")
            End If
        End If

        ' The form stays disabled while the viewer runs. Both ways out of the polling loop
        ' (non-zero exit code or normal exit) re-enable and reactivate it.
        Me.Enabled = False

        Dim p As Process
        p = Process.Start("VIEWAEC2007.EXE", "/PDTOPEN")

        ' Polls HasExited, blocking up to 10 ms per pass. ExitCode is read before Close and
        ' Dispose, because the process information is no longer available after Close.
        Do
            If p.HasExited = True Then
                Dim ret As Integer = p.ExitCode
                p.Close()
                p.Dispose()

                ' Any non-zero exit code is reported as an abnormal end of printing; zero leaves
                ' the loop silently.
                If ret <> 0 Then
                    Me.Enabled = True
                    Me.Activate()
                    MsgBox("帳票印刷にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub
                End If
                Exit Do
            Else
                p.WaitForExit(10)
            End If
        Loop

        Me.Enabled = True
        Me.Activate()

    End Sub
#End Region

#Region "詳細計算結果の表示-ツールバー"
    ''' <summary>
    ''' Routes the toolbar button through the menu item's Click, so both share the print checks
    ''' above.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        '印刷
        MenuItem_Print.PerformClick()
    End Sub
#End Region

#Region "リセット-ツールバー"
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        ' When CheckBox1 is checked, twav is rebuilt from the stored wave dwav before fill_Click
        ' runs; otherwise fill_Click works on twav as it is.
        If CheckBox1.Checked = True Then
            twav.ws = dcnt.ws
            twav.tim = dwav.tim
            ' ReDim with upper bound twav.ws gives ws+1 elements, while the loop fills indices 0
            ' to ws-1, so the last element stays zero.
            ReDim twav.dat(twav.ws)
            For i As Long = 0 To dcnt.ws - 1
                ' max_sw = 0 copies samples unchanged. Any other value scales each one by
                ' dwav.max; for example, a stored 0.5 with max 200 becomes 100.
                If dwav.max_sw = 0 Then
                    twav.dat(i) = dwav.dat(i)
                Else
                    twav.dat(i) = dwav.dat(i) * dwav.max
                End If
            Next i

            Call fill_Click() 'リセット

        Else
            Call fill_Click() 'リセット

        End If

    End Sub
#End Region

#Region "速度のPSI値を求める-メニュー"
    Private Sub 速度のPSI値ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 速度のPSI値ToolStripMenuItem.Click
        '速度のPSI値を求める
        '----数表用
        Dim frmDialog9 As New Dialog9                               '新宣言
        dcnt.wsns = 0                                               '波形データ数をクリア
        ' ReDim with upper bound 0 leaves a one-element array, not an empty one, so the dialog
        ' starts without the previous input wave.
        ReDim dwav_NS.dat(dcnt.wsns)                                '配列をクリア
        '----実行
        frmDialog9.ShowDialog()
        '----解放
        frmDialog9.Dispose()                                        '開放

    End Sub
#End Region

#Region "成分合成波を求める-メニュー"
    Private Sub 成分合成波角度補正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 成分合成波角度補正ToolStripMenuItem.Click
        '成分合成波を求める
        '----数表用
        Dim frmDialog14 As New Dialog14                             '新宣言
        dcnt.wsns = 0                                               '波形データ数をクリア
        ReDim dwav_NS.dat(dcnt.wsns)                                '配列をクリア
        ' Both the NS and EW arrays are cleared here, unlike the single-wave dialogs, so neither
        ' component carries over from an earlier run.
        ReDim dwav_EW.dat(dcnt.wsns)                                '配列をクリア
        '----実行
        frmDialog14.ShowDialog()
        '----解放
        frmDialog14.Dispose()                                       '開放

    End Sub
#End Region

#Region "加速度応答スペクトルメニュー"
    Private Sub 加速度応答スペクトルToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 加速度応答スペクトルToolStripMenuItem.Click
        Dim frmDialog16 As New Dialog16                             '新宣言
        ' As with the other analysis dialogs, the wave count and NS buffer are reset before the
        ' modal dialog opens, and the dialog is disposed once it returns.
        dcnt.wsns = 0                                               '波形データ数をクリア
        ReDim dwav_NS.dat(dcnt.wsns)                                '入力波メモリクリア
        frmDialog16.ShowDialog()
        frmDialog16.Dispose()                                       '開放
    End Sub
#End Region

#Region "加速度フーリエスペクトルメニュー"
    Private Sub 加速度フーリエスペクトルToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 加速度フーリエスペクトルToolStripMenuItem.Click
        Dim frmDialog20 As New Dialog20
        dcnt.wsns = 0                                               '波形データ数をクリア
        ReDim dwav_NS.dat(dcnt.wsns)                                '入力波メモリクリア
        frmDialog20.ShowDialog()
        frmDialog20.Dispose()                                       '開放
    End Sub
#End Region

#Region "スプラッシュフォーム表示"
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim a As Integer
        ' Runs once the main form is first displayed: closes the splash screen, loads the default
        ' conditions onto the screen, and records them as the "ORG" baseline.
        frmSplash.Dispose()
        Call set_kihon_jk()

        ' Setting SelectedIndex to -1 and then 0 makes SelectedIndexChanged fire even when the
        ' index was already 0, so the code bound to that combo always runs.
        Cmb_0100.SelectedIndex = -1
        Cmb_0100.SelectedIndex = 0

        Call set_dosou_jk()
        Call set_ekijyo_jk()
        Call set_jnami_jk()

        Call put_kihon_jk()
        Call put_dosou_jk()
        Call put_ekijyo_jk()
        Call put_jnami_jk()

        ' This first "ORG" snapshot is the baseline that closing, new, update and open-recent
        ' compare against, so an untouched start never prompts to save.
        Call savefile("ORG", 1, a)
    End Sub
#End Region

#Region "メニュー-バージョン情報クリック(ヘルプメニュー)"
    Private Sub MenuItem_HelpV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_HelpV.Click
        Dim dlg As New frmAbout()
        dlg.ShowDialog()
        dlg.Dispose()

        ' After the About dialog closes, the 計算 menu is enabled or disabled again from NetMode;
        ' any negative mode disables calculation.
        If NetMode < 0 Then
            計算ToolStripMenuItem.Enabled = False
        Else
            計算ToolStripMenuItem.Enabled = True
        End If
    End Sub

#End Region

#Region " メニュー-終了 "
    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Dim LocalMode1 As Boolean
        Dim iForce As Long
        Dim sUser As String = ""

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' Runs after the form has closed. It refreshes the recent-file state, stores the
        ' update-notice flag in the registry, and then releases the license in the way NetMode
        ' selects.
        GetRecentFiles()

        Call SaveSetting("Wdyn_xx3", "Settings", "VerCheckFlag", CStr(Protect.g_VerCheckFlag))

        ' Mode 1 logs out through funLogout and keeps the result in SP_MODE. Modes 2 and 99 act
        ' only while SP_MODE is positive.
        If NetMode = 1 Then
            Protect.SP_MODE = funLogout()
        ElseIf NetMode = 2 Or NetMode = 99 Then

            If Protect.SP_MODE > 0 Then

                If NetMode = 2 Then
                    ' Mode 2 logs out of the web license and then calls lock. When lock succeeds
                    ' and hms returns True with iForce below 600, NetKey_Create("0") is called.
                    ' When lock fails, NetKey.DAT is deleted only if the logout left SP_MODE at 1.
                    Protect.SP_MODE = Protect.g_WebLicense.logout(ProgramNum, Protect.gPassName, Protect.Srial_No, Protect.g_UserID, Protect.g_UserPass, Protect.g_UserName)

                    If Protect.g_WebLicense.lock(ProgramNum, Protect.gPassName, Protect.Srial_No, Protect.g_UserID, Protect.g_UserPass, Protect.g_UserName) = True Then
                        LocalMode1 = Protect.g_WebLicense.hms(ProgramNum, Protect.gPassName, Protect.Srial_No, Protect.g_UserID, Protect.g_UserPass, Protect.g_UserName, iForce, sUser, basYMSChk.g_ModeFlag)

                        If LocalMode1 = True And iForce < 600 Then
                            NetKey_Create("0")
                        End If
                    Else
                        If Protect.SP_MODE = 1 And Dir("NetKey.DAT", FileAttribute.Normal) <> "" Then
                            Microsoft.VisualBasic.FileSystem.Kill("NetKey.DAT")
                        End If
                    End If
                Else
                    ' This branch is mode 99. LocalMode1 is only assigned in the mode 2 branch, so
                    ' here NetKey_Limit always receives False.
                    NetKey_Create(NetKey_Limit(LocalMode1))
                End If
            End If
        End If

        ' Modes 0 and 1 leave no NetKey.DAT behind. Kill runs only after Dir confirms the file
        ' exists, because Kill raises an error for a missing file.
        If NetMode = 0 And Dir("NetKey.DAT", FileAttribute.Normal) <> "" Then
            Microsoft.VisualBasic.FileSystem.Kill("NetKey.DAT")
        End If

        If NetMode = 1 And Dir("NetKey.DAT", FileAttribute.Normal) <> "" Then
            Microsoft.VisualBasic.FileSystem.Kill("NetKey.DAT")
        End If
    End Sub
#End Region

#Region " フォームが閉じられる前に発生 "
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim retc As DialogResult
        Dim a As Integer

        ' AUTO_SW is set by the update command right before it exits the application, and SP_MODE
        ' -1 also skips the check. In both cases the form closes without the save prompt.
        If AUTO_SW = True Then
            Exit Sub
        End If
        If Protect.SP_MODE = -1 Then
            Exit Sub
        End If

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Call put_kihon_jk()
        Call put_dosou_jk()
        Call put_ekijyo_jk()
        Call put_jnami_jk()

        Call savefile("EDT", 1, a)
        ' Returns only after the user has decided. Yes on an untitled document goes through
        ' add_save_Click, and a False result cancels closing. Yes on a named document saves and
        ' lets the form close. Cancel keeps the form open, and No closes without saving.
        If chk_data("EDT", "ORG") = True Then
            '保存確認
            retc = MsgBox("検討条件が更新されています。保存しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, "保存確認")
            If retc = DialogResult.Yes Then
                ' "無題" is the placeholder name set by new_Click, so matching it means no file has
                ' been chosen yet and a save-as is needed.
                If SaveFileDialog1.FileName = "無題" Then
                    If add_save_Click() = False Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Else
                    save_Click()
                    Exit Sub
                End If
            ElseIf retc = DialogResult.Cancel Then
                e.Cancel = True
            Else
                'MsgBoxResult.No
            End If
        End If

    End Sub
#End Region

#Region "バージョンチェック"
    Private Sub MenuItem_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Update.Click

        Dim res As DialogResult
        Dim a As Integer
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Call put_kihon_jk()
        Call put_dosou_jk()
        Call put_ekijyo_jk()
        Call put_jnami_jk()

        ' The unsaved-change prompt is skipped when SP_MODE is -1; otherwise it works as in
        ' Form1_Closing, except that a failed or cancelled save aborts the update instead of a
        ' close.
        If SP_MODE <> -1 Then
            Call savefile("EDT", 1, a)
            If chk_data("EDT", "ORG") = True Then
                '保存確認
                res = MsgBox("検討条件が更新されています。保存しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, "保存確認")
                If res = DialogResult.Yes Then
                    If SaveFileDialog1.FileName = "無題" Then
                        If add_save_Click() = False Then
                            Exit Sub
                        End If
                    Else
                        save_Click()
                    End If

                ElseIf res = DialogResult.Cancel Then
                    Exit Sub
                Else
                    'MsgBoxResult.No
                End If
            End If
        End If

        '実行
        Dim p As Process
        Dim ret As Integer

        ' The Help menu's drop-down lets go of the mouse, so the updater's window takes clicks while this waits.
        F_ToolStripMenuItem03.DropDown.Capture = False
        p = Diagnostics.Process.Start("AutoVerUp.exe")

        Do
            If p.HasExited = True Then
                ret = p.ExitCode
                p.Close()
                p.Dispose()
                ' Exit code 3 sets AUTO_SW before Application.Exit, so Form1_Closing skips its
                ' prompt, and then End terminates the program. Every other code, 259 included,
                ' just stops waiting and returns to the form.
                If ret = 0 Then
                    Exit Do
                ElseIf ret = 3 Then
                    AUTO_SW = True
                    Application.Exit()
                    End
                ElseIf ret = 259 Then    'STILL_ACTIVE
                    Exit Do
                Else
                    Exit Do
                End If
            Else
                p.WaitForExit(10)
            End If
        Loop
    End Sub
#End Region

#Region "上書き保存"
    Private Function save_Click() As Boolean
        Dim a As Integer
        ' Returns False only when the document is untitled and the save-as in add_save_Click
        ' fails; otherwise it returns True.
        save_Click = True

        Call put_kihon_jk()
        Call put_dosou_jk()
        Call put_ekijyo_jk()
        Call put_jnami_jk()

        If SaveFileDialog1.FileName = "無題" Then
            If add_save_Click() = False Then
                save_Click = False
                Exit Function
            End If
        Else
            ' The real data file is written to DYN_DATA_PATH. The current directory is then reset
            ' to DYN_PATH before the "ORG" snapshot is written, matching where every other command
            ' writes and compares snapshots.
            Call savefile(DYN_DATA_PATH, 0, a)
            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            Call savefile("ORG", 1, a)
        End If
    End Function

    Public Sub GetRecentFiles()
        Dim myArr As Object, I As Integer
        Dim indx As Integer

        ' GetSetting returns "" for a missing key, and in VB a string equal to "" also compares
        ' equal to Nothing. So with no history, the open folder defaults to DATA under DYN_PATH.
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile1", "") = Nothing Then
            DYN_OPEN_PATH = DYN_PATH & "\DATA"
            Exit Sub
        End If

        File_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile1", "")
        Dim aaa As Integer = Len(File_path)
        ' Scans backward, so indx ends up as the count of characters after the last backslash. For
        ' "C:\D\a.dat" (10 characters) indx is 5, and Left(…, 5) gives "C:\D\" with the trailing
        ' backslash. A name with no backslash gives an empty folder.
        For indx = 0 To aaa - 1
            If "\" = Mid(File_path, aaa - indx, 1) Then
                Exit For
            End If
        Next
        DYN_OPEN_PATH = Microsoft.VisualBasic.Left(File_path, aaa - indx)

        ' GetAllSettings returns a two-dimensional array with the key name in column 0 and the
        ' value in column 1. Each row is matched by name, so the registry order does not matter.
        myArr = GetAllSettings("Wdyn_xx3", "Recent Files")
        For I = 0 To UBound(myArr)
            '項目名:RecentFile1、2、3、4、5
            If myArr(I, 0).Equals("RecentFile1") Then
                MenuItem_RecentFile00.Text = myArr(I, 1)
                MenuItem_RecentFile00.Visible = True
            End If
            If myArr(I, 0).Equals("RecentFile2") Then
                MenuItem_RecentFile01.Text = myArr(I, 1)
                MenuItem_RecentFile01.Visible = True
            End If
            If myArr(I, 0).Equals("RecentFile3") Then
                MenuItem_RecentFile02.Text = myArr(I, 1)
                MenuItem_RecentFile02.Visible = True
            End If
            If myArr(I, 0).Equals("RecentFile4") Then
                MenuItem_RecentFile03.Text = myArr(I, 1)
                MenuItem_RecentFile03.Visible = True
            End If
            If myArr(I, 0).Equals("RecentFile5") Then
                MenuItem_RecentFile04.Text = myArr(I, 1)
            End If
        Next
    End Sub
#End Region

#Region "新規"
    Private Sub MenuItem_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_New.Click
        new_Click()
    End Sub


    Private Sub new_Click()
        Dim res As DialogResult
        Dim a As Integer
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        If SP_MODE <> -1 Then
            Call put_kihon_jk()
            Call put_dosou_jk()
            Call put_ekijyo_jk()
            Call put_jnami_jk()

            Call savefile("EDT", 1, a)
            If chk_data("EDT", "ORG") = True Then
                '保存確認
                res = MsgBox("現在開いているデータが保存されていません。保存しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, "保存確認")
                If res = DialogResult.Yes Then
                    If SaveFileDialog1.FileName = "無題" Then
                        If add_save_Click() = False Then
                            Exit Sub
                        End If
                    Else
                        save_Click()
                    End If
                ElseIf res = DialogResult.Cancel Then
                    Exit Sub
                Else
                    'MsgBoxResult.No
                End If
            End If
        End If

        Me.Text = "照査用震度算出 Ver" & SystemVer & " - 無題"

        Call input_data(1)
        SaveFileDialog1.FileName = "無題"

        Call set_kihon_jk()
        Call set_dosou_jk()
        Call set_ekijyo_jk()
        Call set_jnami_jk()

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Call put_kihon_jk()
        Call put_dosou_jk()
        Call put_ekijyo_jk()
        Call put_jnami_jk()

        Call savefile("ORG", 1, a)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        '新規
        new_Click()

        Tsb_01.PerformClick()
        Tab_01.SelectedTab = Tab_P000
    End Sub

#End Region

#Region "***未使用 （マウスがウィンドウ上を通過した場合）"
    Private Sub Form1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
    End Sub

#End Region

#Region "地盤条件表示-既定値にリセットを押されたとき"
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        set_kihon_jk()

        Cmb_0100.SelectedIndex = -1
        Cmb_0100.SelectedIndex = 0

    End Sub
#End Region

#Region "最近使ったファイル1-4 のリストへ追加"
    ' 最近使ったファイル一覧を更新する
    Public Sub UpdateFileMenu(ByVal FileName As String)
        ' OnRecentFilesList supplies the slot to vacate: the existing slot for a listed name, or 4
        ' for a new one. WriteRecentFiles shifts the entries above it down and puts the name
        ' first, and GetRecentFiles then reloads the menu items from the registry.
        Dim pos As Integer

        Call OnRecentFilesList(FileName, pos)
        Call WriteRecentFiles(FileName, pos)

        Call GetRecentFiles()

    End Sub

    ' 重複をチェックする
    Public Function OnRecentFilesList(ByVal FileName As String, ByRef npos As Integer) As Integer
        ' Returns -1 when FileName matches one of the first four menu texts and 0 otherwise. Only
        ' the fifth item is not checked.
        Dim fAlreadyInList As Integer
        If MenuItem_RecentFile00.Text = FileName Then
            fAlreadyInList = -1
            npos = 1
        ElseIf MenuItem_RecentFile01.Text = FileName Then
            fAlreadyInList = -1
            npos = 2
        ElseIf MenuItem_RecentFile02.Text = FileName Then
            fAlreadyInList = -1
            npos = 3
        ElseIf MenuItem_RecentFile03.Text = FileName Then
            fAlreadyInList = -1
            npos = 4
        Else
            fAlreadyInList = 0
            npos = 4
        End If
        OnRecentFilesList = fAlreadyInList
    End Function

    ' レジストリへファイル名を登録する
    Public Sub WriteRecentFiles(ByVal OpenFileName As String, ByVal npos As Integer)
        Dim strKey As String
        Dim TempKey As String
        Dim i As Integer

        '項目名"RecentFile1"...に登録されている情報を、一つずつ下にずらす
        For i = npos - 1 To 1 Step -1
            strKey = "RecentFile" & i
            TempKey = GetSetting("Wdyn_xx3", "Recent Files", strKey, "")
            ' Empty keys are not copied down, so a short history does not spread blank entries.
            If TempKey <> "" Then
                strKey = "RecentFile" & (i + 1)
                Call SaveSetting("Wdyn_xx3", "Recent Files", strKey, TempKey)
            End If
        Next i
        '項目名"RecentFile1"に、今回アクセスしたファイル名を登録する
        Call SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile1", OpenFileName)
    End Sub

    Private Sub MenuItem_RecentFile00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_RecentFile00.Click, MenuItem_RecentFile01.Click, MenuItem_RecentFile02.Click, MenuItem_RecentFile03.Click, MenuItem_RecentFile04.Click
        Dim fname As String = ""
        ' One handler serves all five recent-file items; the sender decides which item's text is
        ' opened, and an unmatched sender leaves the name empty.
        If sender Is MenuItem_RecentFile00 Then
            fname = MenuItem_RecentFile00.Text
        End If
        If sender Is MenuItem_RecentFile01 Then
            fname = MenuItem_RecentFile01.Text
        End If
        If sender Is MenuItem_RecentFile02 Then
            fname = MenuItem_RecentFile02.Text
        End If
        If sender Is MenuItem_RecentFile03 Then
            fname = MenuItem_RecentFile03.Text
        End If
        If sender Is MenuItem_RecentFile04 Then
            fname = MenuItem_RecentFile04.Text
        End If

        Call mnuRecentFile_Click(fname)         'ファイルを開く
        ' After loading, the view switches to the Tsb_01 page and the first tab, the same as the
        ' New toolbar button.
        Tsb_01.PerformClick()
        Tab_01.SelectedTab = Tab_P000

    End Sub

    Private Sub mnuRecentFile_Click(ByVal filename As String)
        Dim res As DialogResult
        Dim a As Integer
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Call put_kihon_jk()
        Call put_dosou_jk()
        Call put_ekijyo_jk()
        Call put_jnami_jk()

        Call savefile("EDT", 1, a)
        ' Same unsaved-change prompt as new_Click; Cancel or a failed save-as leaves the current
        ' document open.
        If chk_data("EDT", "ORG") = True Then
            '保存確認
            res = MsgBox("現在開いているデータが保存されていません。保存しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, "保存確認")
            If res = DialogResult.Yes Then
                If SaveFileDialog1.FileName = "無題" Then
                    If add_save_Click() = False Then
                        Exit Sub
                    End If
                Else
                    save_Click()
                End If
            ElseIf res = DialogResult.Cancel Then
                Exit Sub
            Else
                'MsgBoxResult.No
            End If
        End If

        ' On Error GoTo 0 turns off any error handler in this procedure, so an error while opening
        ' goes up to the caller.
        On Error GoTo 0
        SaveFileDialog1.FileName = filename
        DYN_FILE = SaveFileDialog1.FileName
        Dim fnamelen As Integer = Len(DYN_FILE)
        Dim indx As Integer
        Dim fname As String
        ' DYN_DATA_PATH is the full name minus its last four characters, e.g. "C:\D\a.dat" becomes
        ' "C:\D\a", and openfile and save_Click use this extension-less path.
        DYN_DATA_PATH = Microsoft.VisualBasic.Left$(SaveFileDialog1.FileName, fnamelen - 4)
        ' Same backward scan as GetRecentFiles: Right takes the text after the last backslash
        ' ("a.dat"), and InStrRev then cuts at the last dot, giving "a" for the title bar.
        For indx = 0 To fnamelen - 1
            If "\" = Mid(DYN_FILE, fnamelen - indx, 1) Then
                Exit For
            End If
        Next
        fname = Microsoft.VisualBasic.Right$(DYN_FILE, indx)
        fnamelen = InStrRev(fname, ".")
        If (fnamelen > 0) Then
            fname = Microsoft.VisualBasic.Left$(fname, fnamelen - 1)
        End If
        MyBase.Text = "照査用震度算出 Ver" & SystemVer & " - " & fname

        Call input_data(1)                                          '初期化

        ' The bare name replaces "無題", so later saves take save_Click's overwrite path to
        ' DYN_DATA_PATH.
        SaveFileDialog1.FileName = fname

        ' input_data(1) has already reset the data before openfile loads it. The set_* calls put
        ' the loaded values on screen, and the put_* calls read them back, so the new "ORG"
        ' baseline matches the screen exactly.
        Call openfile(DYN_DATA_PATH)                                              'ファイルを開く
        dinf.df = fname                                             'タイトルを入力先頭に表示

        Call set_kihon_jk()
        Call set_dosou_jk()
        Call set_ekijyo_jk()
        Call set_jnami_jk()

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Call put_kihon_jk()
        Call put_dosou_jk()
        Call put_ekijyo_jk()
        Call put_jnami_jk()

        Call savefile("ORG", 1, a)

        ' The full path, not the bare name, goes to the recent list, so it matches the menu texts
        ' the next time.
        Call UpdateFileMenu(filename)
    End Sub
#End Region

#Region "終了"
    Private Sub MenuItem_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Exit.Click
        ' Close raises Form1_Closing (save prompt, which may cancel) and then Form1_Closed
        ' (license release).
        Me.Close()
    End Sub

    Private Sub 基本条件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 基本条件ToolStripMenuItem.Click
        ' These menu items only press the matching toolbar buttons, so page switching lives in the
        ' toolbar handlers alone.
        Tsb_01.PerformClick()
    End Sub

    Private Sub 地盤条件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 地盤条件ToolStripMenuItem.Click
        Tsb_02.PerformClick()

    End Sub

    Private Sub 液状化条件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 液状化条件ToolStripMenuItem.Click
        Tsb_03.PerformClick()

    End Sub

    Private Sub 入力波ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入力波ToolStripMenuItem.Click
        Tsb_04.PerformClick()

    End Sub

    Private Sub 出力波ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 出力波ToolStripMenuItem.Click
        Tsb_05.PerformClick()

    End Sub

    Private Sub 液状化予測ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 液状化予測ToolStripMenuItem.Click
        Tsb_07.PerformClick()

    End Sub

    Private Sub FLIP解析ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FLIP解析ToolStripMenuItem.Click
        Tsb_06.PerformClick()

    End Sub

#End Region

#Region "よくあるご質問（FAQ）へのリンク-ヘルプメニュー（ブラウザが起動）"
    Private Sub よくあるご質問ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles よくあるご質問ToolStripMenuItem.Click
        Dim url As String
        url = "https://www.vendor.example/public/k19/faq.htm"

        ' ShellOpen hands the address to the system's default handler, and any exception is shown
        ' to the user instead of ending the program.
        Try
            ' ブラウザの起動
            ShellOpen(url)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
#End Region

#Region "操作説明書（ヘルプ）メニュー"
    Private Sub MenuItem_HelpM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_HelpM.Click
        help_Click()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        help_Click()
    End Sub

    Private Sub help_Click()

        Dim fname As String

        ' The PDF is named without a folder, so the directory switch makes it resolve inside
        ' DYN_PATH.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Dim url As String
        fname = "操作説明.pdf"
        url = fname
        Try
            ' 関連付けられたアプリケーションで開く
            ShellOpen(url)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "エラー")
        End Try

    End Sub
#End Region

#Region "ユーザー登録用ページ"
    Private Sub MenuItem_UserPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_UserPage.Click
        Dim url As String
        Dim urlprms As String

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Dim iUserID As String   'ユーザーＩＤ
        Dim iPassW As String    'パスワード

        iUserID = g_UserID
        iPassW = g_UserPass
        urlprms = "?imp_Login_ID=" & iUserID & "&imp_PassWord=" & iPassW & "&auto"
        ' The login ID and password are appended as query parameters for automatic sign-in only
        ' when both are set; if either is empty, the bare login page opens.
        If iUserID = "" Or iPassW = "" Then
            urlprms = ""
        End If

        url = "https://license.vendor.example/user/login.jsp" & urlprms

        Try
            ' ブラウザの起動
            '関連付けられているプログラムがない場合は「statuses erroe = 8」を返す
            ShellOpen(url)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region "リビジョン履歴（ホームページ）"
    Private Sub MenuItem_RevRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_RevRec.Click
        Dim url As String
        Dim sr As StreamReader

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' AutoVerUp.inf is read as Shift_JIS, and the URL is its seventh line, so the six ReadLine
        ' calls before it only skip records.
        sr = My.Computer.FileSystem.OpenTextFileReader("AutoVerUp.inf", System.Text.Encoding.GetEncoding("shift_jis"))
        sr.ReadLine()               'レコード０(プログラム名)
        sr.ReadLine()               'ファイル名
        sr.ReadLine()               'フォルダ名
        sr.ReadLine()               'フォルダオープン
        sr.ReadLine()               'ParamARC
        sr.ReadLine()               'ParamCAL
        url = sr.ReadLine()           'URL
        sr.Close()

        Try
            ' ブラウザの起動
            ShellOpen(url)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region "新しい更新情報があることを通知する"
    Private Sub MenuItem_NewVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_NewVer.Click
        ' Toggles the update-notice flag and its checkmark together; Form1_Closed writes the flag
        ' to the registry as VerCheckFlag.
        If g_VerCheckFlag = True Then
            g_VerCheckFlag = False
        Else
            g_VerCheckFlag = True
        End If
        MenuItem_NewVer.Checked = g_VerCheckFlag

    End Sub
#End Region

End Class
