' Reads the key file AECPRO.KEY from the current directory, sets the network mode and flip-navi
' setting from it, and decodes its first line into Srial_No through a 36-character substitution
' table. GetNetMode also rewrites the file with the same key line and normalized mode lines.
' funLogin repeats the decoding on its own, checks the serial with funChkSrial and only then calls
' the HaspLogIn DLL entry. funLogout passes the SP_MODE value that GetNetMode set, so GetNetMode
' should run before funLogout.
Option Strict Off
Option Explicit On
''' <summary>
''' AECPRO.KEY is a relative path, resolved against the current directory.
''' </summary>
Module HaspChk
    '=========================================================================
    '   ｾｷｭﾘﾃｨ定数
    '=========================================================================
    Private Const pass1 As Integer = 4497
    ''' <summary>
    ''' These constants are passed unchanged, and in the same order, to both HaspLogIn and
    ''' HaspLogOut.
    ''' </summary>
    Private Const pass2 As Integer = 2795
    Private Const SeedCode As Integer = 16220
    Private Const RetValue1 As Integer = 33517
    Private Const RetValue2 As Integer = 47607
    Private Const RetValue3 As Integer = 51736
    Private Const RetValue4 As Integer = 4100

    ''' <summary>
    ''' Set only by GetNetMode, from the second line of the key file.
    ''' </summary>
    Public NetMode As Integer

    ''' <summary>
    ''' Every argument is a 32-bit Integer passed by value, matching the order of the module
    ''' constants.
    ''' </summary>
    Public Declare Function HaspLogIn Lib "AECHSP32.DLL" (ByVal SeedCode As Integer,
                                                          ByVal ProgramNum As Integer, ByVal pass1 As Integer,
                                                          ByVal pass2 As Integer, ByVal RetValue1 As Integer,
                                                          ByVal RetValue2 As Integer, ByVal RetValue3 As Integer,
                                                          ByVal RetValue4 As Integer) As Integer

    ''' <summary>
    ''' Takes the same arguments as HaspLogIn plus a trailing login mode.
    ''' </summary>
    Public Declare Function HaspLogOut Lib "AECHSP32.DLL" (ByVal SeedCode As Integer,
                                                           ByVal ProgramNum As Integer, ByVal pass1 As Integer,
                                                           ByVal pass2 As Integer, ByVal RetValue1 As Integer,
                                                           ByVal RetValue2 As Integer, ByVal RetValue3 As Integer,
                                                           ByVal RetValue4 As Integer,
                                                           ByVal LoginMode As Integer) As Integer

    Public Sub GetNetMode()
        Dim key(12), key_line As String
        Dim key_char(12) As String
        Dim i As Integer
        Dim datamode As String
        Dim cryptkeyr As String

        ' NetMode stays -1 when the key file is absent.
        NetMode = -1    'デフォルトローカルﾓｰﾄﾞ

        'atrs 2015/03/16
        'SP（ｼﾘｱﾙだけ保護）に変更
        Select Case 1
            ' Selecting on the constant 1 always takes Case 1, so SP_MODE becomes -1 on every
            ' call.
            Case 0
                SP_MODE = 1
            Case 1
                SP_MODE = -1
        End Select
        'atre 2015/03/16

        If My.Computer.FileSystem.FileExists("AECPRO.KEY") = True Then

            'ファイルリード
            With My.Computer.FileSystem
                ' The file is read as Shift-JIS, the same encoding used when it is written back
                ' below.
                Dim reader = .OpenTextFileReader("AECPRO.KEY", System.Text.Encoding.GetEncoding("shift_jis"))  'コード指定
                key_line = reader.ReadLine
                ' The raw first line is kept so it can be written back unchanged and decoded into
                ' the serial.
                cryptkeyr = key_line

                key_line = reader.ReadLine
                ' Comparing a String with Nothing treats Nothing as "", so an empty line also
                ' counts as missing.
                If key_line = Nothing Then
                    ' datamode is a String, so this stores "0".
                    datamode = 0                'ローカルに
                    FLIPNAVI = False            'フリップナビ初期値OFF
                Else
                    ' Val returns 0 for text that is not numeric.
                    datamode = Val(key_line)    'ﾈｯﾄﾜｰｸMODEセット
                End If

                'フリップナビ（Ver.7.0.3以降）
                key_line = reader.ReadLine
                If key_line = Nothing Then  '無し
                    FLIPNAVI = False    'フリップナビ初期値OFF
                Else
                    ' Val of a missing or non-numeric line gives 0.
                    FLIPNAVI = Val(key_line)    'リンク or フリップナビ指定
                End If


                ' The reader must be closed before the same file is reopened for writing.
                reader.Close()    '閉じる

                'ファイルライト
                Dim writer = .OpenTextFileWriter("AECPRO.KEY", False, System.Text.Encoding.GetEncoding("shift_jis"))  'コード指定
                ' The rewritten file always has three lines, so a file missing its mode or
                ' flip-navi line gets them filled in.
                writer.WriteLine(cryptkeyr)
                writer.WriteLine(datamode)
                writer.WriteLine(Format(FLIPNAVI))
                writer.Close()
            End With

            ' NetMode takes the numeric mode found above, for example 0 when line two was missing.
            NetMode = Str(datamode)

            'KEY用テーブル設定
            For i = 0 To 35
                ' key_tbl entries 0 to 35 are filled, one table character each.
                key_tbl(i) = Mid("CIQ86J0Z5X29RUNBWLM1TO43YKHAGS7VDPFE", i + 1, 1)
            Next

            '初期化
            For i = 0 To 11
                key(i) = ""
            Next
            Srial_No = ""

            'キーアマノ変換
            For i = 0 To 11
                ' Mid past the end of a shorter line returns "", so only as many characters as
                ' exist are taken.
                key(i) = Mid(cryptkeyr, i + 1, 1)   'キー１文字ずつセット
            Next

            ' An empty key line leaves Srial_No as "".
            If cryptkeyr <> "" Then
                For i = 0 To 11
                    '0-9の場合
                    If Asc(key(i)) >= 48 And Asc(key(i)) <= 57 Then
                        '0
                        key_char(i) = key_tbl(Asc(key(i)) - 48)
                    End If
                    'A-Zの場合
                    If Asc(key(i)) >= 65 And Asc(key(i)) <= 90 Then
                        ' Letters map to 10 through 35, for example 'A' (65) gives index 10 and
                        ' 'Z' (90) gives 35, while digits map to 0 through 9.
                        key_char(i) = key_tbl(Asc(key(i)) - 55)
                    End If

                    If i = 0 Then
                        ' A character that is neither a digit nor an uppercase letter leaves
                        ' key_char(i) as Nothing, which adds nothing to the serial.
                        Srial_No = key_char(i)
                    Else
                        Srial_No = Srial_No & key_char(i)
                    End If
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns -1 when the key file is absent or funChkSrial rejects the serial. Otherwise it
    ''' returns HaspLogIn's result.
    ''' </summary>
    Public Function funLogin() As Integer
        '=========================================================================
        '   管理者カード　ログイン
        '=========================================================================
        Dim key(12) As String
        Dim key_char(12) As String
        Dim cryptkeyr As String
        Dim i As Integer

        'KEY用テーブル設定
        For i = 0 To 35
            ' The table is rebuilt here so funLogin does not depend on GetNetMode having run.
            key_tbl(i) = Mid("CIQ86J0Z5X29RUNBWLM1TO43YKHAGS7VDPFE", i + 1, 1)
        Next

        funLogin = 0    'ログイン結果

        'SP（ｼﾘｱﾙだけ保護）に変更
        Select Case 1
            Case 0
                funLogin = 1
            Case 1
                ' Case 1 is always taken, so the 0 set above is replaced and -1 is the result
                ' unless HaspLogIn is reached.
                funLogin = -1
        End Select
        'atre 2015/03/16

        '初期化
        For i = 0 To 11
            key(i) = ""
        Next

        ' Cleared first so a missing key file leaves the serial empty.
        Srial_No = ""
        If My.Computer.FileSystem.FileExists("AECPRO.KEY") = True Then

            'ファイルリード
            With My.Computer.FileSystem
                Dim reader = .OpenTextFileReader("AECPRO.KEY", System.Text.Encoding.GetEncoding("shift_jis"))  'コード指定
                ' Only the key line is read, and the file is not rewritten.
                cryptkeyr = reader.ReadLine
                reader.Close()  '閉じる
            End With

            'キーアマノ変換
            For i = 0 To 11
                ' The same per-character decoding as GetNetMode is repeated here to rebuild
                ' Srial_No.
                key(i) = Mid(cryptkeyr, i + 1, 1)   'キー１文字ずつセット
            Next

            For i = 0 To 11
                '0-9の場合
                If Asc(key(i)) >= 48 And Asc(key(i)) <= 57 Then
                    '0
                    key_char(i) = key_tbl(Asc(key(i)) - 48)
                End If
                'A-Zの場合
                If Asc(key(i)) >= 65 And Asc(key(i)) <= 90 Then
                    key_char(i) = key_tbl(Asc(key(i)) - 55)
                End If

                If i = 0 Then
                    Srial_No = key_char(i)
                Else
                    Srial_No = Srial_No & key_char(i)
                End If
            Next

            ' HaspLogIn is called only when funChkSrial accepts the decoded serial.
            If Not funChkSrial(Srial_No) = False Then

                ' The DLL's return value replaces the default -1 as the function result.
                funLogin = HaspLogIn(SeedCode, ProgramNum_old, pass1, pass2,
                                       RetValue1, RetValue2, RetValue3, RetValue4)

            End If
        End If
    End Function

    ''' <summary>
    ''' Always returns HaspLogOut's result, because the Select Case value is overwritten. SP_MODE is
    ''' assigned in GetNetMode.
    ''' </summary>
    Public Function funLogout() As Integer

        Select Case 1
            Case 0
                funLogout = 1
            Case 1
                funLogout = -1
        End Select

        ' LoginMode receives SP_MODE, which GetNetMode sets to -1.
        funLogout = HaspLogOut(SeedCode, ProgramNum_old, pass1, pass2,
                               RetValue1, RetValue2, RetValue3, RetValue4,
                               SP_MODE)

    End Function

End Module
