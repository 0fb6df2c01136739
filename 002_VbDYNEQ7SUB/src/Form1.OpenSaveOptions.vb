' Loads and saves .dyn project files, and turns form controls on and off in response to check
' boxes and option buttons. Opening first copies the screen into the current structures and saves
' them under the tag EDT. chk_data then compares EDT with ORG, and the user can save before
' anything is replaced. The chosen file's path without its extension goes to openfile, and its
' bare name becomes dinf.df, the window title and the save dialog's default name. Opening and Save
' As both end by writing ORG and adding the file to the history menu, so the next open compares
' against the loaded or saved state. The ten material options load doms(n) into AeC_GRID4, and the
' grid's change handler copies edited rows back while it is attached.
Option Strict Off
Option Explicit On
Imports System.Math


Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	'＊＊＊＊＊＊＊＊＊＊＊　メニュー　＊＊＊＊＊＊＊＊＊＊＊
	'＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊

    '＊＊＊＊＊＊＊＊＊＊＊　ファイル操作　　＊＊＊＊＊＊＊＊＊＊＊
    '＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊

    'プロジェクト作成
    Private Sub open_Click()
        ' Steps run in order: a change check that can save or cancel, the file dialog, name
        ' derivation, the load through openfile, a screen-to-structure round trip, and a new ORG.
        ' Any Exit Sub before the DYN_FILE assignment leaves the loaded data and every name
        ' untouched.
        Dim i As Integer
        Dim DYN_FILE_FIG As String
        Dim DYN_FILE_EXT As String
        Dim j As Integer

        'データファイルがあるディレクトリが含まれるドライブへ
        ChDrive(DYN_PATH)
        'データファイルがあるディレクトリへ
        ChDir(DYN_PATH)

        ' The change check runs only when SP_MODE is not -1; with -1 the open dialog appears
        ' without a prompt. The four put_ calls must come first so that the EDT save reflects what
        ' is on screen.
        If SP_MODE <> -1 Then
            put_kihon_jk()                                      '入力データを現在の構造体に格納
            put_dosou_jk()                                      '入力データを現在の構造体に格納
            put_ekijyo_jk()                                     '入力データを現在の構造体に格納
            put_jnami_jk()                                      '入力データを現在の構造体に格納

            Call savefile("EDT", 1, i)

            ' chk_data compares the EDT copy just saved with ORG, which open_Click and
            ' add_save_Click write at their end. True means they differ, and the user is asked
            ' whether to save.
            If chk_data("EDT", "ORG") = True Then                   '変更があったか否か判定
                ' ユーザーが作成したファイルを保存するか確認する
                Dim dlg As DialogResult =
                    CType(MsgBox("現在開いているデータが保存されていません。保存しますか？",
                                 MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "保存確認"), DialogResult)

                ' Yes saves and then continues to the open dialog, No drops the edits and
                ' continues, and Cancel stops. The default button is No.
                Select Case dlg
                    Case DialogResult.Yes

                        ' open_Click and add_save_Click replace 無題 with a file name, so 無題 marks
                        ' data not yet tied to a file, and Save As is used for it. Only a
                        ' cancelled or failed Save As stops the open here; the save_Click call
                        ' returns nothing that is checked.
                        If SaveFileDialog1.FileName = "無題" Then
                            '新しい形式で保存
                            If add_save_Click() = False Then
                                Exit Sub
                            End If

                        Else
                            Call save_Click()
                        End If

                    Case DialogResult.No

                    Case DialogResult.Cancel
                        Exit Sub
                End Select
            End If

        End If

        '25/04/21 エラー回避
        On Error GoTo Open_Err

        ' On Error GoTo Open_Err covers only the dialog setup and ShowDialog. An error there jumps
        ' to the end of the Sub with no message.
        OpenFileDialog1.Filter = "ﾃﾞｰﾀ ﾌｧｲﾙ (*.dyn)|*.dyn"
        OpenFileDialog1.FileName = "無題"
        OpenFileDialog1.InitialDirectory = DYN_OPEN_PATH
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        '25/04/21 エラー回避
        On Error GoTo 0

        '2023/05/17
        If Microsoft.VisualBasic.LCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 3)) <> "dyn" Then
            MsgBox("ファイルオープンエラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
            Exit Sub
        End If
        ' DYN_DATA_PATH below drops the last four characters, the dot and extension. For example,
        ' C:\d\abc.dyn (length 12) gives C:\d\abc.
        DYN_FILE = OpenFileDialog1.FileName


        '拡張子をもつファイル名の長さ
        i = Len(DYN_FILE)
        'DYNのパス名を設定（２３／３／２１）

        '拡張子を除く長さ　
        ' ・・・BASISのデータファイルは、DYNEQ.vbで設定するため書換有
        DYN_DATA_PATH = Microsoft.VisualBasic.Left(OpenFileDialog1.FileName, i - 4)         '２３／３／２９変更

        ' The three-character extension is kept for the second check made just before openfile.
        DYN_FILE_FIG = Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 3)

        '２００２／９／２２　間違いの指摘有　
        For j = 0 To i - 1
            ' Walks back from the last character until it finds a backslash; j then counts the
            ' characters after it. For C:\d\abc.dyn the backslash is at position 5, so j = 7 and
            ' Right gives abc.dyn. With no backslash the loop completes with j = i, and the whole
            ' name is kept.
            If "\" = Microsoft.VisualBasic.Mid(DYN_FILE, i - j, 1) Then Exit For
        Next j
        DYN_FILE_EXT = Microsoft.VisualBasic.Right(DYN_FILE, j)       '全長は可変かー
        ' The last dot, not the first, is cut, so abc.v2.dyn becomes abc.v2. A name with no dot is
        ' left unchanged.
        i = InStrRev(DYN_FILE_EXT, ".")
        If i > 0 Then
            DYN_FILE_EXT = Microsoft.VisualBasic.Left(DYN_FILE_EXT, i - 1)
        End If
        '２００３／１／８　追加
        Text = "照査用震度算出 Ver" & SystemVer & " - " & DYN_FILE_EXT
        'デバッグ用
        Call input_data(1)

        'ファイル名に現在のパスを付け加える
        '08/12/17
        SaveFileDialog1.FileName = DYN_FILE_EXT

        ' Any other extension shows an error and stops before openfile. Such a name is already
        ' refused above, before DYN_FILE, the window title and SaveFileDialog1.FileName are set.
        If Microsoft.VisualBasic.LCase(DYN_FILE_FIG) = "dyn" Then

            ' The save dialog name has just become the bare file name. That makes the next change
            ' check in open_Click go to save_Click rather than Save As.
            Tsb_01.PerformClick()
            Tab_01.SelectTab(0)
            ' openfile gets the path without .dyn, the same form add_save_Click passes to
            ' savefile.
            Call openfile(DYN_DATA_PATH)
        Else
            MsgBox("ファイルオープンエラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
            Exit Sub
        End If

        'データファイルがあるディレクトリが含まれるドライブへ
        ChDrive(DYN_PATH)
        'データファイルがあるディレクトリへ
        ChDir(DYN_PATH)

        ' dinf.df is the name Save As later offers, with .dyn appended.
        dinf.df = DYN_FILE_EXT

        ' The loaded structures are written to the screen and read straight back. ORG therefore
        ' matches what the put_ calls produce from the screen as loaded, and the next chk_data
        ' sees a difference only after the user edits something.
        Call set_kihon_jk()     '現在の構造体の内容を画面へ
        Call set_dosou_jk()
        Call set_ekijyo_jk()     '現在の構造体の内容を画面へ
        Call set_jnami_jk()
        Call put_kihon_jk()     '入力データを現在の構造体に格納
        Call put_dosou_jk()     '入力データを現在の構造体に格納
        Call put_ekijyo_jk()     '入力データを現在の構造体に格納
        Call put_jnami_jk()     '入力データを現在の構造体に格納
        Call savefile("ORG", 1, i)                          '２１／０２／２９

        'ファイル履歴
        Call UpdateFileMenu(OpenFileDialog1.FileName)

' Both the normal path and an error in the dialog end here; the error is not reported.
Open_Err:
    End Sub


    '名前を付けて保存ファイル履歴機能追加
    Private Sub MenuItem_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_SaveAs.Click
        ' The Boolean result is ignored here; only open_Click acts on it.
        add_save_Click()

    End Sub

    ''' <summary>
    ''' Returns False when the save dialog is cancelled or the save fails, and open_Click relies on
    ''' that to abort the open.
    ''' </summary>
    Private Function add_save_Click() As Boolean

        Dim i As Integer

        Dim DYN_FILE_EXT As String
        Dim j As Integer
        ' True is the default result. It becomes False only on cancel or when an error reaches
        ' Save_Err.
        add_save_Click = True

        ' Screen edits are copied into the structures before the dialog, so savefile writes what
        ' is shown.
        put_kihon_jk()                                      '入力データを現在の構造体に格納
        put_dosou_jk()                                      '入力データを現在の構造体に格納
        put_ekijyo_jk()                                     '入力データを現在の構造体に格納
        put_jnami_jk()                                      '入力データを現在の構造体に格納

        '25/04/21 エラー回避
        On Error GoTo Save_Err

        'ﾀｲﾄﾙは保存するファイル名にする
        SaveFileDialog1.Filter = "ﾃﾞｰﾀ ﾌｧｲﾙ (*.dyn)|*.dyn"
        SaveFileDialog1.Title = "保存先のファイルを選択してください"
        ' When the data already has a name, the dialog is prefilled with dinf.df plus .dyn; for
        ' example, abc gives abc.dyn. A 無題 name is offered unchanged.
        If SaveFileDialog1.FileName <> "無題" Then
            SaveFileDialog1.FileName = dinf.df & ".dyn"
        End If
        SaveFileDialog1.InitialDirectory = DYN_OPEN_PATH

        ' Cancel returns False before any state changes, which makes open_Click abort.
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Return False
        End If

        '2023/05/17
        DYN_FILE = SaveFileDialog1.FileName
        '拡張子をもつファイル名の長さ
        i = Len(DYN_FILE)
        'ADD処理　cf_dynparm,cf_port変数がグローバル為値が残る
        '拡張子を除く長さ　
        '２３／３／２１グローバルから  DYNに変更
        DYN_DATA_PATH = Microsoft.VisualBasic.Left(SaveFileDialog1.FileName, i - 4)         '２３／３／２９変更

        '間違いの指摘有
        For j = 0 To i - 1
            ' This is the same backward scan as in open_Click: C:\d\abc.dyn yields abc.dyn, then
            ' abc after the cut at the last dot.
            If "\" = Microsoft.VisualBasic.Mid(DYN_FILE, i - j, 1) Then Exit For
        Next j
        DYN_FILE_EXT = Microsoft.VisualBasic.Right(DYN_FILE, j)       '全長は可変かー
        i = InStrRev(DYN_FILE_EXT, ".")
        If i > 0 Then
            DYN_FILE_EXT = Microsoft.VisualBasic.Left(DYN_FILE_EXT, i - 1)
        End If

        '２００３／１／８　追加
        Text = "照査用震度算出 Ver" & SystemVer & " - " & DYN_FILE_EXT
        'デバッグ用
        '取得するファイル名のセットをグローバルから変更
        dinf.df = DYN_FILE_EXT                  'add処理
        ' The data is written to the chosen path without .dyn, the same form openfile receives.
        ' dinf.df is updated just before this call.
        Call savefile(DYN_DATA_PATH, 0, i)      'add処理

        'データファイルがあるディレクトリが含まれるドライブへ
        ChDrive(DYN_PATH)
        'データファイルがあるディレクトリへ
        ChDir(DYN_PATH)
        ' Writing ORG after the real save makes the saved state the new baseline, so an open made
        ' right away compares against what was just saved.
        Call savefile("ORG", 1, i)

        'ファイル履歴
        Call UpdateFileMenu(SaveFileDialog1.FileName)

        ' Exit Function keeps the success path out of the error block.
        Exit Function
' Errors from the dialog onwards land here, including any raised and not handled inside savefile
' or UpdateFileMenu. The result becomes False and a save error message is shown.
Save_Err:
        add_save_Click = False
        MsgBox("ファイル保存エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
    End Function

    Private Sub Chk_0102_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_0102.CheckedChanged

        ' Checking Chk_0102 enables Opt_0104, Opt_0105, the two filter toolbar buttons and the two
        ' matching menu items; unchecking disables all six together.
        If Chk_0102.Checked Then
            Opt_0104.Enabled = True
            Opt_0105.Enabled = True
            ToolStripButton9.Enabled = True
            フィルター処理ToolStripMenuItem.Enabled = True
            照査用震度算出条件ToolStripMenuItem.Enabled = True
            Tsb_09.Enabled = True

        Else
            Opt_0104.Enabled = False
            Opt_0105.Enabled = False
            ToolStripButton9.Enabled = False
            フィルター処理ToolStripMenuItem.Enabled = False
            照査用震度算出条件ToolStripMenuItem.Enabled = False
            Tsb_09.Enabled = False

        End If
    End Sub

    Private Sub Chk_0101_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_0101.CheckedChanged

        ' Btn_0102 needs both Chk_0101 and Chk_0105 checked. Chk_0105 is disabled while Chk_0101
        ' is off, so the user cannot toggle it then to re-enable the button.
        If Chk_0101.Checked Then
            Chk_0105.Enabled = True
            If Chk_0105.Checked Then
                Btn_0102.Enabled = True
            Else
                Btn_0102.Enabled = False
            End If
            Tsb_03.Enabled = True
            Tsb_07.Enabled = True
            液状化条件ToolStripMenuItem.Enabled = True
            液状化予測ToolStripMenuItem.Enabled = True

        Else
            Chk_0105.Enabled = False
            Btn_0102.Enabled = False
            Tsb_03.Enabled = False
            Tsb_07.Enabled = False
            液状化条件ToolStripMenuItem.Enabled = False
            液状化予測ToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub Opt_0101_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Opt_0101.CheckedChanged


        '標高チェックｸﾘｯｸ時
        If Opt_0101.Checked Then

            ' Btn_0100 opens Dialog19 and can be used only while Opt_0101 is selected.
            Btn_0100.Enabled = True

            Dim poc As Graphics
            ' The chart is redrawn into the picture box's own Image bitmap, so Pic_柱状図.Image must
            ' already be set. The Graphics object is disposed after drawing.
            poc = Graphics.FromImage(Pic_柱状図.Image)
            myPainting_柱状図(poc)
            poc.Dispose()

        Else
            Btn_0100.Enabled = False
        End If


    End Sub

    Private Sub Opt_0102_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Opt_0102.CheckedChanged

        '土質チェックｸﾘｯｸ時
        If Opt_0102.Checked Then

            Dim poc As Graphics
            poc = Graphics.FromImage(Pic_柱状図.Image)
            myPainting_柱状図(poc)
            poc.Dispose()
        End If

    End Sub

    Private Sub Opt_0105_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Opt_0105.CheckedChanged

        ' Every Gpb_港湾 panel and picture is hidden first, and Gpb_漁港 is shown. Then dfil.tp2 picks
        ' the rest: 0 shows Pic_漁港 and Lbl_0104 only, 1 shows the Gpb_重力式係船岸 layout with Txt_0105,
        ' and any other value shows the Pic_漁港控え直杭 pictures with Txt_0105 and Txt_0106 hidden.
        If Opt_0105.Checked Then

            Gpb_重力式係船岸.Visible = False
            Gpb_重力式防波堤.Visible = False
            Gpb_セル式.Visible = False
            Gpb_自立C型.Visible = False
            Gpb_自立S型.Visible = False
            Gpb_控え矢板.Visible = False
            Gpb_横桟橋.Visible = False
            Chk_0104.Visible = False
            Pic_セル式1.Visible = False
            Pic_セル式2.Visible = False
            Pic_セル式3.Visible = False
            Pic_防波堤マット有.Visible = False
            Pic_防波堤マット無.Visible = False
            Pic_防波堤.Visible = False
            Pic_係船岸1.Visible = False
            Pic_係船岸2.Visible = False
            Pic_係船岸3.Visible = False
            Pic_係船岸土留め.Visible = False
            Pic_控え直杭1.Visible = False
            Pic_控え直杭2.Visible = False
            Pic_控え直杭3.Visible = False
            Pic_控え組杭1.Visible = False
            Pic_控え組杭2.Visible = False
            Pic_控え組杭3.Visible = False
            Pic_自立矢板1.Visible = False
            Pic_自立矢板2.Visible = False
            Pic_自立矢板3.Visible = False
            Pic_二重矢板1.Visible = False
            Pic_二重矢板2.Visible = False
            Pic_二重矢板3.Visible = False
            Lbl_0103.Visible = False
            Lbl_0105.Visible = False

            Gpb_港湾.Visible = False
            Gpb_漁港.Visible = True

            If dfil.tp2 = 0 Then
                '　漁港　軸体前面　海底面下地盤の固有周期（s）
                Pic_漁港.Visible = True
                Lbl_0104.Visible = True
                Lbl_0103.Visible = False
                Lbl_0105.Visible = False
            ElseIf dfil.tp2 = 1 Then
                '　漁港　重力式係船岸　ケーソン下地盤の固有周期（s）

                Lbl_0103.Visible = True
                Lbl_0104.Visible = True
                Lbl_0105.Visible = True
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_漁港係船岸.Visible = True
                Pic_係船岸2.Visible = True
                Pic_係船岸3.Visible = True

                Txt_0105.Visible = True
                Txt_0106.Visible = False
                Label11.Visible = True
                Label18.Visible = True
                Label12.Visible = False
                Label19.Visible = False

                ' GroupBox5, GroupBox6 and Label9 captions are set per branch, so they keep
                ' whatever text the last branch to run gave them.
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"

                Label9.Text = "ケーソン下地盤の固有周期（s）"

            Else
                'それ以外
                Gpb_重力式係船岸.Visible = True

                Label9.Text = "海底面下地盤の固有周期（s）"

                Gpb_重力式係船岸.Visible = True
                Lbl_0103.Visible = True
                Lbl_0104.Visible = True
                Lbl_0105.Visible = True
                Chk_0104.Visible = True

                Pic_漁港控え直杭1.Visible = True
                Pic_漁港控え直杭2.Visible = True
                Pic_漁港控え直杭3.Visible = True

                Txt_0105.Visible = False
                Txt_0106.Visible = False
                Label11.Visible = False
                Label18.Visible = False
                Label12.Visible = False
                Label19.Visible = False

                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            End If
        End If
    End Sub

    Private Sub Opt_0104_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Opt_0104.CheckedChanged

        ' All panels and pictures are hidden, including the Pic_漁港 ones, and Gpb_港湾 is shown.
        ' Cmb_0100.SelectedIndex then decides which panel and pictures appear. An index outside 0
        ' to 11, such as -1 when nothing is selected, leaves every panel hidden.
        If Opt_0104.Checked Then

            Gpb_重力式係船岸.Visible = False
            Gpb_重力式防波堤.Visible = False
            Gpb_セル式.Visible = False
            Gpb_自立C型.Visible = False
            Gpb_自立S型.Visible = False
            Gpb_控え矢板.Visible = False
            Gpb_横桟橋.Visible = False
            Chk_0104.Visible = False
            Pic_セル式1.Visible = False
            Pic_セル式2.Visible = False
            Pic_セル式3.Visible = False
            Pic_防波堤マット有.Visible = False
            Pic_防波堤マット無.Visible = False
            Pic_防波堤.Visible = False
            Pic_係船岸1.Visible = False
            Pic_係船岸2.Visible = False
            Pic_係船岸3.Visible = False
            Pic_係船岸土留め.Visible = False
            Pic_控え直杭1.Visible = False
            Pic_控え直杭2.Visible = False
            Pic_控え直杭3.Visible = False
            Pic_控え組杭1.Visible = False
            Pic_控え組杭2.Visible = False
            Pic_控え組杭3.Visible = False
            Pic_自立矢板1.Visible = False
            Pic_自立矢板2.Visible = False
            Pic_自立矢板3.Visible = False
            Pic_二重矢板1.Visible = False
            Pic_二重矢板2.Visible = False
            Pic_二重矢板3.Visible = False

            Pic_漁港控え直杭1.Visible = False
            Pic_漁港控え直杭2.Visible = False
            Pic_漁港控え直杭3.Visible = False
            Pic_漁港係船岸.Visible = False
            Pic_漁港.Visible = False
            Lbl_0103.Visible = True
            Lbl_0105.Visible = True
            Gpb_港湾.Visible = True
            Gpb_漁港.Visible = False


            Pic_漁港.Visible = False

            Lbl_0104.Text = "周波数特性を勘案したフィルター"
            Label9.Text = "ケーソン下地盤の固有周期（s）"

            ' Cases 1 and 7 show the same controls, and so do cases 8 and 9. Case 0 picks the mat
            ' picture by Chk_0103. Cases 0, 8 and 9 hide Lbl_0103, and cases 8 and 9 also hide
            ' Lbl_0104.
            Select Case Cmb_0100.SelectedIndex
                Case 0
                    Lbl_0103.Visible = False
                    Gpb_重力式防波堤.Visible = True
                    Pic_防波堤.Visible = True
                    If Chk_0103.Checked = False Then
                        Pic_防波堤マット無.Visible = True
                    Else
                        Pic_防波堤マット有.Visible = True
                    End If
                Case 1
                    Gpb_重力式係船岸.Visible = True
                    Chk_0104.Visible = True
                    Pic_係船岸1.Visible = True
                    Pic_係船岸2.Visible = True
                    Pic_係船岸3.Visible = True

                Case 2
                    Gpb_重力式係船岸.Visible = True
                    Chk_0104.Visible = True
                    Pic_係船岸土留め.Visible = True
                    Pic_係船岸2.Visible = True
                    Pic_係船岸3.Visible = True

                Case 3
                    Gpb_控え矢板.Visible = True
                    Chk_0104.Visible = True
                    Pic_控え直杭1.Visible = True
                    Pic_控え直杭2.Visible = True
                    Pic_控え直杭3.Visible = True

                Case 4
                    Gpb_控え矢板.Visible = True
                    Chk_0104.Visible = True
                    Pic_控え組杭1.Visible = True
                    Pic_控え組杭2.Visible = True
                    Pic_控え組杭3.Visible = True

                Case 5
                    Gpb_自立C型.Visible = True
                    Chk_0104.Visible = True
                    Pic_自立矢板1.Visible = True
                    Pic_自立矢板2.Visible = True
                    Pic_自立矢板3.Visible = True

                Case 6
                    Gpb_自立S型.Visible = True
                    Chk_0104.Visible = True
                    Pic_自立矢板1.Visible = True
                    Pic_自立矢板2.Visible = True
                    Pic_自立矢板3.Visible = True

                Case 7
                    Gpb_重力式係船岸.Visible = True
                    Chk_0104.Visible = True
                    Pic_係船岸1.Visible = True
                    Pic_係船岸2.Visible = True
                    Pic_係船岸3.Visible = True
                Case 8
                    Gpb_横桟橋.Visible = True
                    Pic_防波堤.Visible = True
                    Lbl_0103.Visible = False
                    Lbl_0104.Visible = False

                Case 9
                    Gpb_横桟橋.Visible = True
                    Pic_防波堤.Visible = True
                    Lbl_0103.Visible = False
                    Lbl_0104.Visible = False

                Case 10
                    Gpb_控え矢板.Visible = True
                    Chk_0104.Visible = True
                    Pic_二重矢板1.Visible = True
                    Pic_二重矢板2.Visible = True
                    Pic_二重矢板3.Visible = True

                Case 11
                    Gpb_セル式.Visible = True
                    Chk_0104.Visible = True
                    Pic_セル式1.Visible = True
                    Pic_セル式2.Visible = True
                    Pic_セル式3.Visible = True

            End Select
        End If

    End Sub

    Private Sub Opt_0103_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Opt_0103.CheckedChanged

        ' With Opt_0103 selected, Gpb_0105 and Tsb_06 replace the usual panels and buttons.
        ' shake_out, flip_in, the redraw and shake_in then run in that order.
        If Opt_0103.Checked = True Then

            Gpb_0101.Visible = False
            Gpb_0102.Visible = False
            Gpb_0103.Visible = False
            Gpb_0104.Visible = False
            Gpb_0105.Visible = True
            Tsb_02.Visible = False                      'SetIn1
            Tsb_03.Visible = False                      'SetOut1
            Tsb_04.Visible = False                      'SetIn2
            Tsb_05.Visible = False                      'SetOut
            Tsb_06.Visible = True                      'SetIn
            Tsb_07.Visible = False                      '液状化予測
            Tsb_08.Visible = False                      '出力波
            Tsb_09.Visible = False                      'フィルター

            ToolStripButton4.Visible = False
            ToolStripButton9.Visible = False      'フィルター

            計算ToolStripMenuItem.Visible = False

            shake_out()

            flip_in()

            ' FLIP_SW is True only around this one redraw, so myPainting_柱状図 sees it set for that
            ' call alone. It is cleared before shake_in runs.
            FLIP_SW = True
            Dim poc As Graphics
            poc = Graphics.FromImage(Pic_柱状図.Image)
            myPainting_柱状図(poc)
            poc.Dispose()

            FLIP_SW = False

            shake_in()

        Else

            Gpb_0101.Visible = True
            Gpb_0102.Visible = True
            Gpb_0103.Visible = True
            Gpb_0104.Visible = True
            Gpb_0105.Visible = False
            Tsb_02.Visible = True                       'SetIn1
            Tsb_03.Visible = True                      'SetOut1
            Tsb_04.Visible = True                       'SetIn2
            Tsb_05.Visible = True                      'SetOut
            Tsb_06.Visible = False                      'SetIn
            Tsb_07.Visible = True                      '液状化予測
            Tsb_08.Visible = True                       '出力波
            Tsb_09.Visible = True                      'フィルター

            ToolStripButton4.Visible = True
            ToolStripButton9.Visible = True      'フィルター

            計算ToolStripMenuItem.Visible = True

        End If

        ' The menu is switched in a separate block. 基本条件ToolStripMenuItem stays visible either
        ' way, and FLIP解析ToolStripMenuItem appears only with Opt_0103.
        If Opt_0103.Checked = True Then
            FLIP解析ToolStripMenuItem.Visible = True
            基本条件ToolStripMenuItem.Visible = True
            地盤条件ToolStripMenuItem.Visible = False
            照査用震度算出条件ToolStripMenuItem.Visible = False
            液状化条件ToolStripMenuItem.Visible = False
            液状化予測ToolStripMenuItem.Visible = False
            入力波ToolStripMenuItem.Visible = False
            出力波ToolStripMenuItem.Visible = False
        Else
            FLIP解析ToolStripMenuItem.Visible = False
            基本条件ToolStripMenuItem.Visible = True
            地盤条件ToolStripMenuItem.Visible = True
            液状化条件ToolStripMenuItem.Visible = True
            照査用震度算出条件ToolStripMenuItem.Visible = True
            液状化予測ToolStripMenuItem.Visible = True
            入力波ToolStripMenuItem.Visible = True
            出力波ToolStripMenuItem.Visible = True

        End If
    End Sub

    Private Sub Chk_0105_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_0105.CheckedChanged
        ' This handler enables Btn_0102 on Chk_0105 alone. Chk_0101_CheckedChanged applies the
        ' combined rule whenever Chk_0101 changes.
        If Chk_0105.Checked Then
            Btn_0102.Enabled = True
        Else
            Btn_0102.Enabled = False
        End If

    End Sub


    Private Sub Chk_0107_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_0107.CheckedChanged
        If Chk_0107.Checked Then
            Btn_0107.Enabled = True
        Else
            Btn_0107.Enabled = False
        End If
    End Sub

    Private Sub Chk_0104_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_0104.CheckedChanged
        Dim tb001 As Double
        Dim tu001 As Double
        ' When checked, the manual Tb and Tu boxes are hidden and the values come from
        ' cal_syuuki(0) and cal_syuuki(1). Each appears to three decimals in five labels; for
        ' example, 0.4567 shows as Tb = 0.457s. The values are computed once, at the moment of
        ' checking.
        If Chk_0104.Checked Then
            Txt_0103.Visible = False
            Txt_0104.Visible = False
            Txt_0108.Visible = False
            Txt_0109.Visible = False
            Txt_0113.Visible = False
            Txt_0114.Visible = False
            Txt_0126.Visible = False
            Txt_0127.Visible = False
            Txt_0119.Visible = False
            Txt_0120.Visible = False

            tb001 = cal_syuuki(0)
            tu001 = cal_syuuki(1)
            Lbl_0106.Text = "Tb = " & Format(tb001, "0.000") & "s"
            Lbl_0108.Text = "Tb = " & Format(tb001, "0.000") & "s"
            Lbl_0110.Text = "Tb = " & Format(tb001, "0.000") & "s"
            Lbl_0112.Text = "Tb = " & Format(tb001, "0.000") & "s"
            Lbl_0114.Text = "Tb = " & Format(tb001, "0.000") & "s"
            Lbl_0107.Text = "Tu = " & Format(tu001, "0.000") & "s"
            Lbl_0109.Text = "Tu = " & Format(tu001, "0.000") & "s"
            Lbl_0111.Text = "Tu = " & Format(tu001, "0.000") & "s"
            Lbl_0113.Text = "Tu = " & Format(tu001, "0.000") & "s"
            Lbl_0115.Text = "Tu = " & Format(tu001, "0.000") & "s"

            GroupBox5.Visible = True
            GroupBox6.Visible = True
        Else
            ' When unchecked, the text boxes return, the labels revert to bare Tb and Tu, and
            ' GroupBox5 and GroupBox6 are hidden.
            Txt_0103.Visible = True
            Txt_0104.Visible = True
            Txt_0108.Visible = True
            Txt_0109.Visible = True
            Txt_0113.Visible = True
            Txt_0114.Visible = True
            Txt_0126.Visible = True
            Txt_0127.Visible = True
            Txt_0119.Visible = True
            Txt_0120.Visible = True
            Lbl_0106.Text = "Tb"
            Lbl_0108.Text = "Tb"
            Lbl_0110.Text = "Tb"
            Lbl_0112.Text = "Tb"
            Lbl_0114.Text = "Tb"
            Lbl_0107.Text = "Tu"
            Lbl_0109.Text = "Tu"
            Lbl_0111.Text = "Tu"
            Lbl_0113.Text = "Tu"
            Lbl_0115.Text = "Tu"


            GroupBox5.Visible = False
            GroupBox6.Visible = False

        End If

    End Sub

    Private Sub Btn_0100_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0100.Click
        Dim Sub_Dialog As Dialog19

        ' Both buttons open their dialog modally and dispose it once it closes; nothing is read
        ' back from it here.
        Sub_Dialog = New Dialog19
        Sub_Dialog.ShowDialog()

        Sub_Dialog.Dispose()
    End Sub

    Private Sub Btn_0102_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0102.Click
        Dim Sub_Dialog As Dialog18

        Sub_Dialog = New Dialog18
        Sub_Dialog.ShowDialog()

        Sub_Dialog.Dispose()
    End Sub

    Private Sub Opt_0203_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
        Opt_0201.CheckedChanged, Opt_0202.CheckedChanged, Opt_0203.CheckedChanged, Opt_0204.CheckedChanged, _
        Opt_0205.CheckedChanged, Opt_0206.CheckedChanged, Opt_0207.CheckedChanged, _
        Opt_0208.CheckedChanged, Opt_0209.CheckedChanged, Opt_0210.CheckedChanged
        Dim i As Integer
        Dim n As Integer
        Dim j As Integer

        ' Each switch between these options raises the event for the button being cleared and for
        ' the one being selected. These checks drop the cleared one, so the grid is filled only
        ' once.
        If sender Is Opt_0201 And Opt_0201.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0202 And Opt_0202.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0203 And Opt_0203.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0204 And Opt_0204.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0205 And Opt_0205.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0206 And Opt_0206.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0207 And Opt_0207.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0208 And Opt_0208.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0209 And Opt_0209.Checked = False Then
            Exit Sub
        End If

        If sender Is Opt_0210 And Opt_0210.Checked = False Then
            Exit Sub
        End If

        ' n is the doms index: Opt_0201 to Opt_0210 map to 0 to 9.
        If sender Is Opt_0201 Then
            n = 0
        End If
        If sender Is Opt_0202 Then
            n = 1
        End If
        If sender Is Opt_0203 Then
            n = 2
        End If
        If sender Is Opt_0204 Then
            n = 3
        End If
        If sender Is Opt_0205 Then
            n = 4
        End If
        If sender Is Opt_0206 Then
            n = 5
        End If
        If sender Is Opt_0207 Then
            n = 6
        End If
        If sender Is Opt_0208 Then
            n = 7
        End If
        If sender Is Opt_0209 Then
            n = 8
        End If
        If sender Is Opt_0210 Then
            n = 9
        End If
        'テーブル初期表示
        RemoveHandler AeC_GRID4.CellValueChanged, AddressOf AeC_GRID4_CellValueChanged

        ' The change handler is detached while the grid fills. Otherwise each cell assignment
        ' would call AeC_GRID4_CellValueChanged, which could copy partly filled rows into doms(n).
        For i = 0 To doms(n).ms - 1

            AeC_GRID4.Rows(i).HeaderCell.Value = CStr(i + 1)
            ' hz is shown to six decimals, and st and gt to three.
            AeC_GRID4.Rows(i).Cells(0).Value = Format$(doms(n).hz(i), "##0.000000")    '動的変形試験
            AeC_GRID4.Rows(i).Cells(1).Value = Format$(doms(n).st(i), "##0.000")    '最大剪断応力
            AeC_GRID4.Rows(i).Cells(2).Value = Format$(doms(n).gt(i), "##0.000")     '最大剪断ひずみ

        Next i


        ' Rows from ms up to 99 are blanked, so the grid needs at least 100 rows and at least ms
        ' rows. With ms = 3, rows 0 to 2 hold data and rows 3 to 99 are blank.
        For i = doms(n).ms To 99

            AeC_GRID4.Rows(i).HeaderCell.Value = ""
            AeC_GRID4.Rows(i).Cells(0).Value = ""    '動的変形試験
            AeC_GRID4.Rows(i).Cells(1).Value = ""    '最大剪断応力
            AeC_GRID4.Rows(i).Cells(2).Value = ""     '最大剪断ひずみ

        Next i

        '入力データをグリッドクラスに格納
        AeC_GRID4.AEC_RowCount = doms(n).ms
        ' The new row count and cell data go to the grid class. EndEdit ends any cell edit still
        ' in progress.
        AeC_GRID4.Set_GridofCellEditData()
        AeC_GRID4.EndEdit()

        Dim poc4 As Graphics
        poc4 = Graphics.FromImage(Pic_材料特性.Image)
        myPainting_材料特性(poc4)
        poc4.Dispose()

        ' AG4_cnt records the loaded row count, and the change handler compares against it before
        ' copying rows back.
        AG4_cnt = AeC_GRID4.AEC_RowCount
        AddHandler AeC_GRID4.CellValueChanged, AddressOf AeC_GRID4_CellValueChanged
    End Sub


    Private Sub AeC_GRID4_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AeC_GRID4.CellValueChanged

        Dim ms3 As Integer
        Dim i As Integer
        Dim n As Integer

        Dim poc As Graphics

        ' The loop counts leading complete rows and stops at the first row with any blank cell, so
        ' rows after a gap are ignored. n comes from whichever option is selected, or 0 if none
        ' is.
        If AeC_GRID4.AEC_RowCount > 0 Then

            ms3 = 0

            For i = 0 To AeC_GRID4.RowCount - 1
                If AeC_GRID4.Rows(i).Cells(0).Value = "" Or _
                AeC_GRID4.Rows(i).Cells(1).Value = "" Or _
                AeC_GRID4.Rows(i).Cells(2).Value = "" Then Exit For

                ms3 = ms3 + 1
            Next

            If Opt_0201.Checked Then n = 0
            If Opt_0202.Checked Then n = 1
            If Opt_0203.Checked Then n = 2
            If Opt_0204.Checked Then n = 3
            If Opt_0205.Checked Then n = 4
            If Opt_0206.Checked Then n = 5
            If Opt_0207.Checked Then n = 6
            If Opt_0208.Checked Then n = 7
            If Opt_0209.Checked Then n = 8
            If Opt_0210.Checked Then n = 9


            ' Rows are copied back only when the complete-row count differs from AG4_cnt. For
            ' example, with AG4_cnt = 3, filling all three cells of row 4 gives ms3 = 4. Rows 0 to
            ' 3 are then read with Val into doms(n), ms becomes 4, AG4_cnt becomes 4, and the
            ' chart is redrawn.
            If AG4_cnt <> ms3 Then
                For i = 0 To ms3 - 1


                    doms(n).hz(i) = Val(AeC_GRID4.Rows(i).Cells(0).Value)
                    doms(n).st(i) = Val(AeC_GRID4.Rows(i).Cells(1).Value)
                    doms(n).gt(i) = Val(AeC_GRID4.Rows(i).Cells(2).Value)

                    doms(n).ms = ms3



                Next i

                AG4_cnt = ms3
                poc = Graphics.FromImage(Pic_材料特性.Image)
                myPainting_材料特性(poc)
                poc.Dispose()


            End If
        End If

    End Sub



End Class
