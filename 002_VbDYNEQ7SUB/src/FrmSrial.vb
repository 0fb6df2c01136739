''' <summary>
''' Form that gathers a 12-character serial, a license mode (0, 1 or 2 from the first three radios,
''' -1 otherwise), a FLIPNAVI flag and, for mode 2, a user name, ID and password, then applies them
''' to shared global license state. On load it copies the globals into the controls and records the
''' current mode in NetModeB. OK validates the input and translates the serial through two
''' 36-character alphabets. It then writes AECPRO.KEY in DYN_PATH, logs out of the NetModeB mode and
''' logs into the new one, rewrites the file with the final mode and refreshes the menu. Avoid takes
''' a separate path that skips login and relies on a local NetKey.DAT check.
''' </summary>
Public Class FrmSrial
    '***************************************************************************************
    ' 機能：FrmSrial
    '       利用者情報入力画面のOLinputの代用
    '***************************************************************************************
    Dim NetModeB As Integer

    ''' <summary>
    ''' Steps run in a fixed order: validate, translate the serial, write the key file, log out of
    ''' the old mode, log in to the new one, set ProgramNum and gPassName from FLIPNAVI, rewrite the
    ''' key file, then refresh the menu.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click


        ' VB array bounds are inclusive, so these hold 37 and 13 slots; only indices 0–35 and 0–11
        ' are used.
        Dim ky(36) As String
        Dim srial(12) As String
        Dim c_srial(12) As String

        ' Credentials are required only when the internet radio is selected; an empty field aborts
        ' before any file or global is touched.
        If RdoMode3.Checked Then
            If Len(txtName.Text) = 0 Then
                MsgBox("利用者名を入力してください", vbOKOnly & vbCritical, "入力エラー")
                Exit Sub
            End If

            If Len(txtID.Text) = 0 Then
                MsgBox("ユーザーIDを入力してください", vbOKOnly & vbCritical, "入力エラー")
                Exit Sub
            End If
            If Len(txtPass.Text) = 0 Then
                MsgBox("パスワードを入力してください.", vbOKOnly & vbCritical, "エラー")
                Exit Sub
            End If
        End If

        ' With no radio checked the mode becomes -1, which later takes the final Else branch and
        ' forces SP_MODE to -1.
        If RdoMode1.Checked = True Then
            HaspChk.NetMode = 0

        ElseIf RdoMode2.Checked = True Then
            HaspChk.NetMode = 1
        ElseIf RdoMode3.Checked = True Then
            HaspChk.NetMode = 2
        Else
            HaspChk.NetMode = -1
        End If

        ' Uppercased before validation and lookup, because both alphabets contain only digits and
        ' uppercase letters.
        TxtSrial.Text = StrConv(TxtSrial.Text, VbStrConv.Uppercase)
        ' A failed serial check ends the handler with nothing written and no login attempted.
        If funChkSrial(TxtSrial.Text) = False Then
            Exit Sub
        End If

        ' key_tbl is shared outside this method and ky is local; both are 36 characters, so a
        ' position in one maps to the same position in the other.
        For i As Integer = 0 To 35
            key_tbl(i) = Mid("CIQ86J0Z5X29RUNBWLM1TO43YKHAGS7VDPFE", i + 1, 1)
        Next
        For i As Integer = 0 To 35
            ky(i) = Mid("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", i + 1, 1)
        Next
        ' Each of the first 12 serial characters is replaced by the ky character at its position
        ' in key_tbl; a character not found, or a position past the end of a short serial (Mid
        ' returns ""), becomes a space.
        For i As Integer = 0 To 11
            srial(i) = Mid(TxtSrial.Text, i + 1, 1)
            c_srial(i) = " "
            For j As Integer = 0 To 35
                If srial(i) = key_tbl(j) Then
                    c_srial(i) = ky(j)
                End If
            Next
        Next


        ' FLIPNAVI is global and later selects the ProgramNum, ProgramNum_old and gPassName pair.
        If FLIP_NAVI.Checked Then
            FLIPNAVI = 1
        Else
            FLIPNAVI = 0
        End If

        ' The key file is opened by a relative name, so the current drive and directory must be
        ' DYN_PATH first.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' First write stores the requested mode before any login; the file layout is the 12
        ' translated characters, the mode and the flag, each ending in CRLF.
        Using sw As New IO.StreamWriter("AECPRO.KEY")
            For i As Integer = 0 To 11
                sw.Write(c_srial(i))
            Next
            sw.Write(ControlChars.CrLf)
            sw.Write(HaspChk.NetMode)
            sw.Write(ControlChars.CrLf)
            sw.Write(Format(FLIPNAVI, ""))
            sw.Write(ControlChars.CrLf)
            sw.Close()
            'ユーザー登録しておく
        End Using

        '修正 2008/12/05 ---  ここから ---

        Dim dwSrial As String
        ' The old serial is kept because a web session opened under it must be logged out with
        ' that same serial.
        dwSrial = Srial_No
        Srial_No = TxtSrial.Text

        ' Every branch first logs out of the mode recorded at load: NetModeB 1 uses funLogout, and
        ' NetModeB 2 calls the web logout only while SP_MODE is positive, meaning a session is
        ' active.
        If HaspChk.NetMode = 0 Then
            'ログアウト
            If NetModeB = 1 Then
                SP_MODE = funLogout()
            ElseIf NetModeB = 2 Then
                If SP_MODE > 0 Then
                    SP_MODE = g_WebLicense.logout(ProgramNum, gPassName, dwSrial,
                            g_UserID, g_UserPass, g_UserName)
                End If
            End If
            Sp_Pro_Env()
        ElseIf HaspChk.NetMode = 1 Then
            'ネットワーク
            'ログアウト
            If NetModeB = 1 Then
                SP_MODE = funLogout()
            ElseIf NetModeB = 2 Then
                If SP_MODE > 0 Then
                    SP_MODE = g_WebLicense.logout(ProgramNum, gPassName, dwSrial,
                            g_UserID, g_UserPass, g_UserName)
                End If
            End If
            ' The program number and pass name are chosen from the flag before logging in.
            If FLIPNAVI = 0 Then
                ProgramNum = &HCF
                ProgramNum_old = &H66
                gPassName = "WJOS2"
            Else
                ProgramNum = &HD0
                ProgramNum_old = &H67
                gPassName = "WJOF2"
            End If
            'ＳＰＬＯＣＫ　ログイン
            SP_MODE = HaspChk.funLogin()
        ElseIf HaspChk.NetMode = 2 Then
            'インターネット
            'ログアウト
            If NetModeB = 1 Then
                SP_MODE = funLogout()
            ElseIf NetModeB = 2 Then
                If SP_MODE > 0 Then
                    SP_MODE = g_WebLicense.logout(ProgramNum, gPassName, dwSrial,
                            g_UserID, g_UserPass, g_UserName)
                End If
            End If
            If FLIPNAVI = 0 Then
                ProgramNum = &HCF
                ProgramNum_old = &H66
                gPassName = "WJOS2"
            Else
                ProgramNum = &HD0
                ProgramNum_old = &H67
                gPassName = "WJOF2"
            End If

            'プロダクト名、ユーザーID,パスワードを設定
            g_UserName = txtName.Text
            g_UserID = txtID.Text
            ' The password box is loaded with g_PDC asterisks; if that placeholder is unchanged,
            ' the stored hash in g_UserPass is reused, otherwise the new length goes to g_PDC and
            ' the MD5 hash of the new text replaces it.
            If txtPass.Text <> StrDup(g_PDC, "*") Then
                Dim password As String = txtPass.Text
                g_PDC = Len(password)
                g_UserPass = g_WebLicense.getMd5Hash(password)
            End If

            'ログイン（本番)
            SP_MODE = g_WebLicense.login1(ProgramNum, gPassName, Srial_No, g_UserID,
                                g_UserPass, g_UserName, g_UserPcno, 1)
            ' The date query runs only after a positive login result.
            If SP_MODE > 0 Then
                'タイムデリミタがあるか？
                g_WebLicense.ymd(ProgramNum, gPassName, Srial_No, g_UserID,
                                g_UserPass, g_UserName, LMDate, TDDate, g_ModeFlag)
            End If
            '回線認証の場合は、ローカルキーを削除する。
            If SP_MODE = -99 Then
                ' A result of -99 is replaced by NetKey_On's result, so that result decides
                ' success.
                SP_MODE = NetKey_On()
            End If

            ' Name, ID, password length and hash go to the registry only after a successful login;
            ' the err values are not checked.
            If SP_MODE > 0 Then
                Dim err As Integer
                err = SetRegValue("Software\GARDENIA Applications\GARDENIALicense2", "NAME", g_UserName)
                err = SetRegValue("Software\GARDENIA Applications\GARDENIALicense2\Wdyn_xxx", "UID", g_UserID)
                err = SetRegWORD("Software\GARDENIA Applications\GARDENIALicense2\Wdyn_xxx", "PDC", g_PDC)
                err = SetRegValue("Software\GARDENIA Applications\GARDENIALicense2\Wdyn_xxx", "PKEY", g_UserPass)
            End If


        Else
            'ログアウト
            If NetModeB = 1 Then
                SP_MODE = funLogout()
            ElseIf NetModeB = 2 Then
                If SP_MODE > 0 Then
                    SP_MODE = g_WebLicense.logout(ProgramNum, gPassName, dwSrial,
                            g_UserID, g_UserPass, g_UserName)
                End If
            End If
            ' Any other mode logs out and then counts as failure.
            SP_MODE = -1
        End If
        ' Any negative result, from whichever branch, drops the mode to -1 so the second file
        ' write records the failure.
        If SP_MODE < 0 Then
            '失敗
            HaspChk.NetMode = -1
            NetModeB = -1
        End If
        ' Reapplied after every branch so that modes 0 and -1 also end with the pair that matches
        ' FLIPNAVI.
        If FLIPNAVI = 0 Then
            ProgramNum = &HCF
            ProgramNum_old = &H66
            gPassName = "WJOS2"
        Else
            ProgramNum = &HD0
            ProgramNum_old = &H67
            gPassName = "WJOF2"
        End If
        '修正 2008/12/05 --- ここまで ---

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' The second write overwrites the first with the mode actually reached, which may now be
        ' -1.
        Using sw As IO.StreamWriter = New IO.StreamWriter("AECPRO.KEY")
            For i As Integer = 0 To 11
                sw.Write(c_srial(i))
            Next
            sw.Write(ControlChars.CrLf)
            sw.Write(HaspChk.NetMode)
            sw.Write(ControlChars.CrLf)
            sw.Write(Format(FLIPNAVI, ""))
            sw.Write(ControlChars.CrLf)
            sw.Close()
        End Using


        ' Runs only after the final key file is on disk.
        Call sppckmnu.Sp_Pro_Menu_Check()

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel changes no global and writes no file.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmSrial_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        TxtSrial.Text = Srial_No
        If FLIPNAVI = 0 Then
            FLIP_NAVI.Checked = False
        Else
            FLIP_NAVI.Checked = True
        End If
        RdoMode1.Checked = False
        RdoMode2.Checked = False
        RdoMode3.Checked = False
        RdoMode4.Checked = False
        ' Exactly one radio ends up checked; any mode outside 0–2 selects RdoMode4.
        Select Case HaspChk.NetMode
            Case 0
                RdoMode1.Checked = True
                Exit Select
            Case 1
                RdoMode2.Checked = True
                Exit Select
            Case 2
                RdoMode3.Checked = True
                Exit Select
            Case Else
                RdoMode4.Checked = True
                Exit Select
        End Select
        ' Enables the credential controls only when the loaded mode is 2.
        Call optMode_Click(HaspChk.NetMode)
        txtName.Text = g_UserName
        txtID.Text = g_UserID
        ' Only the password length and hash are kept, so the box shows g_PDC asterisks as a
        ' placeholder that OK compares against.
        txtPass.Text = StrDup(g_PDC, "*")
        txtPcno.Text = g_UserPcno
        ' NetModeB holds the mode at load so OK knows which session to close.
        NetModeB = HaspChk.NetMode
    End Sub

    ''' <summary>
    ''' Any index other than 2 disables the credential frame, labels and boxes.
    ''' </summary>
    Private Sub optMode_Click(ByVal Index As Integer)


        If Index <> 2 Then

            fraInfo.Enabled = False
            lblName.Enabled = False
            lblID.Enabled = False
            lblPass.Enabled = False
            txtName.Enabled = False
            txtID.Enabled = False
            txtPass.Enabled = False

        Else 'インターネット

            fraInfo.Enabled = True
            lblName.Enabled = True
            lblID.Enabled = True
            lblPass.Enabled = True
            txtName.Enabled = True
            txtID.Enabled = True
            txtPass.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on unchecking as well as checking, and each handler passes its fixed
    ''' index regardless of the new state.
    ''' </summary>
    Private Sub RdoMode1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoMode1.CheckedChanged
        Call optMode_Click(0)
    End Sub

    Private Sub RdoMode2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoMode2.CheckedChanged
        Call optMode_Click(1)
    End Sub

    Private Sub RdoMode3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoMode3.CheckedChanged
        Call optMode_Click(2)
    End Sub

    Private Sub RdoMode4_CheckedChanged(sender As Object, e As EventArgs) Handles RdoMode4.CheckedChanged
        ' Index 4 only disables the credential controls.
        Call optMode_Click(4)
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        ' Selecting all text on focus lets typing replace the whole value, which for the password
        ' box replaces the asterisk placeholder.
        txtName.SelectionStart = 0
        txtName.SelectionLength = Len(txtName.Text)
    End Sub

    Private Sub txtID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtID.GotFocus
        txtID.SelectionStart = 0
        txtID.SelectionLength = Len(txtID.Text)
    End Sub

    Private Sub txtPass_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPass.GotFocus
        txtPass.SelectionStart = 0
        txtPass.SelectionLength = Len(txtPass.Text)
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged

    End Sub

    ''' <summary>
    ''' Fallback path that writes the key file after a local NetKey.DAT check, without contacting
    ''' the license server or changing the registry.
    ''' </summary>
    Private Sub Avoid_Click(sender As Object, e As EventArgs) Handles Avoid.Click
        Dim ky(36) As String
        Dim srial(12) As String
        Dim c_srial(12) As String
        Dim i As Integer
        Dim j As Integer
        Dim kaihi As Boolean
        ' MsgBox returns 2 for Cancel, which abandons the bypass.
        If MsgBox("認証サーバーに障害があるとき、障害回復までの応急対策としてWeb認証を回避して利用できます。利用履歴は弊社に通知されますので本来の目的以外の利用はご遠慮下さい。", vbOKCancel + vbCritical + vbQuestion, "認証回避") = 2 Then Exit Sub

        If funChkSrial(TxtSrial.Text) = False Then
            Exit Sub
        End If
        If FLIP_NAVI.Checked Then
            FLIPNAVI = 1
        Else
            FLIPNAVI = 0
        End If

        ' Set before NetKey_Check runs.
        If FLIPNAVI = 0 Then
            ProgramNum = &HCF
            ProgramNum_old = &H66
            gPassName = "WJOS2"
        Else
            ProgramNum = &HD0
            ProgramNum_old = &H67
            gPassName = "WJOF2"
        End If

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' Relative name resolved in DYN_PATH; without the file the bypass stops with a message.
        If My.Computer.FileSystem.FileExists("NetKey.DAT") = True Then
            '正常なデータ
            SP_MODE = NetKey_Check(kaihi)
            ' kaihi starts False, so the bypass continues only if NetKey_Check sets it to True.
            If kaihi = False Then
                Exit Sub
            End If
        Else
            MsgBox("認証を回避する情報がありません。", vbOKOnly & vbExclamation, "ステータス")
            Exit Sub
        End If
        ' Only a negative result changes the mode; otherwise the mode is left as it was, and
        ' NetModeB is never changed here.
        If SP_MODE < 0 Then
            '失敗
            HaspChk.NetMode = -1
        End If

        For i = 0 To 35
            key_tbl(i) = Mid("CIQ86J0Z5X29RUNBWLM1TO43YKHAGS7VDPFE", i + 1, 1)
        Next
        For i = 0 To 35
            ky(i) = Mid("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", i + 1, 1)
        Next
        For i = 0 To 11
            srial(i) = Mid(TxtSrial.Text, i + 1, 1)
            c_srial(i) = " "
            For j = 0 To 35
                If srial(i) = key_tbl(j) Then
                    c_srial(i) = ky(j)
                End If
            Next
        Next

        ' Written with whatever mode HaspChk.NetMode now holds; the radio selection is not read on
        ' this path.
        Using sw As New IO.StreamWriter("AECPRO.KEY")
            For i = 0 To 11
                sw.Write(c_srial(i))
            Next
            sw.Write(ControlChars.CrLf)
            sw.Write(HaspChk.NetMode)
            sw.Write(ControlChars.CrLf)
            sw.Write(Format(FLIPNAVI, ""))
            sw.Write(ControlChars.CrLf)
            sw.Close()

        End Using

        Call sppckmnu.Sp_Pro_Menu_Check()
        ' No DialogResult is set, so a caller using ShowDialog sees Cancel.
        Me.Close()
    End Sub
End Class
