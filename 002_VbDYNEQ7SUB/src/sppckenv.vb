' Sp_Pro_Env stores the result of HaspChk.funLogin in Protect.SP_MODE and turns any value of 0 or
' less into -1 with a warning. funChkSrial checks only a serial's format: it must be 12
' characters, each found in a 36-entry table. The function rebuilds the table on every call and
' shows its own error message on failure.
Option Strict Off
Option Explicit On
'***************************************************************************************
' 機能：スタンドアロン（ＨＡＳＰ）認証とシリアル番号の書式チェック
'***************************************************************************************
Partial Public Module sppckmnu

    '-------------------------------------------------------------------------------
    '　機能：スタンドアロン認証（プロテクトキー）
    '　引数：Nothing
    '　戻値：Nothing（SP_MODE を設定、キーなし → -1 = 評価版）
    '-------------------------------------------------------------------------------
    Public Sub Sp_Pro_Env()
        Protect.SP_MODE = HaspChk.funLogin()
        ' Zero and negative results both become -1, so a missing key has a single value.
        If Protect.SP_MODE <= 0 Then
            Protect.SP_MODE = -1
            MsgBox("プロテクトキーが確認できません。", vbOKOnly + vbExclamation, "ＨＡＳＰ認証")
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：シリアル番号の書式チェック（12桁、各文字が key_tbl の文字）
    '　引数：srial シリアル番号
    '　戻値：True = 書式が正しい
    '-------------------------------------------------------------------------------
    Public Function funChkSrial(ByVal srial As String) As Boolean
        Dim i As Integer

        'KEY用テーブル設定
        For i = 0 To 35
            ' Mid is 1-based, hence i + 1 to fill entries 0 to 35.
            key_tbl(i) = Mid("CIQ86J0Z5X29RUNBWLM1TO43YKHAGS7VDPFE", i + 1, 1)
        Next

        ' Len returns 0 for an empty string or Nothing, so both fail here.
        funChkSrial = (Len(srial) = 12)
        If funChkSrial Then
            For i = 1 To 12
                ' IndexOf returns -1 when no table entry equals the character, so a lowercase
                ' letter fails.
                If Array.IndexOf(key_tbl, Mid(srial, i, 1)) < 0 Then
                    funChkSrial = False
                    Exit For
                End If
            Next
        End If
        ' The message is shown inside the check, so callers only need the Boolean result.
        If funChkSrial = False Then
            MsgBox("シリアル番号が正しくありません。" & vbCrLf & "12桁の英数字を入力してください。", vbOKOnly + vbCritical, "入力エラー")
        End If
    End Function

End Module
