' Warns about the usage limit. It counts the days from TDDate, or from the local date when TDDate
' is not a date, to LMDate. It opens a non-modal FrmExpiry when 30 or fewer days remain or the
' limit has passed.
Option Strict Off
Option Explicit On
'***************************************************************************************
' 機能：basYMSChk
'       Web認証の使用期限（ymd の戻り値）と期限切れ警告
'***************************************************************************************
Module basYMSChk

    Public g_ModeFlag As Integer    'タイムデリミタ（ymd が返すモード）
    Public LMDate As String         '使用期限日
    Public TDDate As String         '本日（認証サーバーの日付）

    Public Const EXPIRY_DAYS As Integer = 30    '警告を出す残り日数

    '-------------------------------------------------------------------------------
    '　機能：期限切れ警告
    '　引数：owner 親フォーム
    '　戻値：Nothing
    '　　　　使用期限が分からないとき（評価版・未認証）は何も表示しない
    '-------------------------------------------------------------------------------
    Public Sub Expiry_Msg(ByVal owner As Form)
        Dim nokori As Long

        If Not IsDate(LMDate) Then Exit Sub
        If IsDate(TDDate) Then
            ' DateDiff gives LMDate minus TDDate in days, so a limit 10 days later gives 10.
            nokori = DateDiff(DateInterval.Day, CDate(TDDate), CDate(LMDate))
        Else
            nokori = DateDiff(DateInterval.Day, Today, CDate(LMDate))
        End If
        ' Exactly 30 days left still shows the warning.
        If nokori > EXPIRY_DAYS Then Exit Sub

        Expiry = New FrmExpiry
        ' Negative means the limit has passed; 0 shows "あと 0 日".
        If nokori < 0 Then
            Expiry.LblMsg.Text = "使用期限（" & Format(CDate(LMDate), "yyyy/MM/dd") & "）を過ぎています。"
        Else
            Expiry.LblMsg.Text = "使用期限（" & Format(CDate(LMDate), "yyyy/MM/dd") & "）まで、あと " & nokori & " 日です。"
        End If
        ' Show with an owner is non-modal, so the caller continues at once.
        Expiry.Show(owner)
    End Sub

End Module
