' Loads a wave file the user picks into the shared dwav_F and dcnt_F records, then opens Dialog3
' and shows a peak value in Txt_0601. One click handler serves two buttons: Btn_0604 reads a
' free-format stream of tokens, and Btn_0605 reads a fixed-column header followed by one value per
' line. After a successful load it deletes any old FLIP解析\WAVEFILE.txt under DYN_PATH and sets max
' and max_sw for the chosen format. It then clicks Btn_0606, which must run after the load because
' it reads those fields. The last file chosen is saved in the registry to set the folder the next
' dialog opens in.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Btn_0604_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0605.Click, Btn_0604.Click
        Dim wkfle As String
        Dim fleNam As String
        Dim wlen As Integer
        Dim i As Long
        Dim objReader As System.IO.StreamReader
        Dim wava As Double
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        READ_SW = False

        ' Errors while finding the start folder or showing the dialog go to Label_3, which only
        ' restores the working directory.
        On Error GoTo Label_3
        '--- 波形データ ディレクトリ
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = Nothing Then
            Wave_path = DYN_PATH & "\WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")
            wlen = Len(Wave_path)
            ' Scans back from the end for the last backslash, and Left keeps the path up to and
            ' including it. For C:\a\b.txt (length 10) the loop stops at i=5, giving C:\a\. With
            ' no backslash, i ends at wlen and the folder becomes empty.
            For i = 0 To wlen - 1
                If "\" = Mid(Wave_path, wlen - i, 1) Then
                    Exit For
                End If
            Next i
            Wave_path = Microsoft.VisualBasic.Left(Wave_path, wlen - i)
        End If
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        OpenFileDialog3.Filter = "すべてのファイル (*.*)|*.*"
        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Wave_path = OpenFileDialog3.FileName
        On Error GoTo 0
        wkfle = OpenFileDialog3.FileName

        On Error GoTo Label_1
        wlen = Len(wkfle)
        For i = 0 To wlen - 1
            If "\" = Mid(wkfle, wlen - i, 1) Then
                Exit For
            End If
        Next i
        ' i is the number of characters after the last backslash, so for C:\a\b.txt Right returns
        ' b.txt.
        fleNam = Microsoft.VisualBasic.Right(wkfle, i)

        dwav_F.title = fleNam
        lbl_title.Text = ""
        objReader = My.Computer.FileSystem.OpenTextFileReader(wkfle, System.Text.Encoding.GetEncoding("shift_jis"))
        wava = 0
        ' Tokens may be split by commas, tabs or spaces over any number of lines, and empty tokens
        ' from repeated separators are skipped. Token 0 is the sample count, token 1 the time
        ' step, and each later token a sample, so reading stops after ws+2 tokens.
        If sender Is Btn_0604 Then              '２行目からデータ
            Dim fre As Integer = 0                      'データ数行（加速度）
            Do Until objReader.EndOfStream = True
                Dim List As String
                List = objReader.ReadLine()
                List = List.Trim(" "c)
                List = List.Replace(vbTab, ",")
                List = List.Replace(" ", ",")
                Dim str() = List.Split(","c)
                For i = 0 To str.Count - 1
                    If str(i).Equals("") Then
                    Else
                        If fre = 0 Then
                            dcnt_F.ws = Val(str(i))
                            ' A count above 32768 is refused unless FLIP_SW is set.
                            If dcnt_F.ws > 32768 And FLIP_SW = False Then
                                GoTo Label_2
                            End If
                            ReDim dwav_F.dat(dcnt_F.ws)
                        ElseIf fre = 1 Then
                            dwav_F.tim = Val(str(i))
                        Else
                            dwav_F.dat(fre - 2) = Val(str(i))
                            If wava < Math.Abs(dwav_F.dat(fre - 2)) Then
                                wava = Math.Abs(dwav_F.dat(fre - 2))
                                ' The peak time is the time step multiplied by the 1-based sample
                                ' number: with tim 0.01, sample index 2 gives 0.03.
                                dwav_F.max_tim = dwav_F.tim * (fre - 2 + 1)
                                dwav_F.max_wav = dwav_F.dat(fre - 2)
                            End If
                        End If
                        fre = fre + 1
                        If fre = dcnt_F.ws + 2 Then
                            Exit Do
                        End If
                    End If
                Next
            Loop
            dwav_F.max = wava
        Else

            '--- max data ---
            Dim Head As String
            Dim List As String
            ' The header uses fixed columns: characters 70 to 75 hold the time step, 76 onward the
            ' sample count, and 47 to 56 the header's own maximum, which is used below instead of
            ' the scanned peak.
            Head = objReader.ReadLine() ''＃(前頭)
            dwav_F.tim = Val(Mid(Head, 70, 6))
            dcnt_F.ws = Val(Mid(Head, 76))
            If dcnt_F.ws > 32768 And FLIP_SW = False Then
                GoTo Label_2
            End If

            '--- データ読み込み ---
            ReDim dwav_F.dat(dcnt_F.ws)
            For i = 0 To dcnt_F.ws - 1
                List = objReader.ReadLine()
                dwav_F.dat(i) = Val(List)
                If wava < Math.Abs(dwav_F.dat(i)) Then
                    wava = Math.Abs(dwav_F.dat(i))
                    dwav_F.max_tim = dwav_F.tim * (i + 1)
                    dwav_F.max_wav = dwav_F.dat(i)
                End If
            Next

            dwav_F.max = Val(Mid(Head, 47, 10))
        End If
        objReader.Close()
        READ_SW = True
        SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        If READ_SW = False Then Exit Sub
        ' This relative path resolves against DYN_PATH, set just above, and the old file is
        ' removed before Dialog3 runs.
        If Dir("FLIP解析\WAVEFILE.txt") <> "" Then
            Kill("FLIP解析\WAVEFILE.txt")
        End If
        ' Btn_0605 keeps the header maximum as a magnitude, with max_sw 1. Btn_0604 sets max to 0
        ' and max_sw to 0, so Btn_0606 shows max_wav instead.
        If sender Is Btn_0605 Then
            dwav_F.max = Math.Abs(dwav_F.max)
            dwav_F.max_sw = 1
        Else
            dwav_F.max = 0
            dwav_F.max_sw = 0
        End If
        dwav_F.nha = 3
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        READ_SW = True
        Btn_0606.PerformClick()
        Exit Sub

' On a read or parse failure, the handler resets the count, peaks and title in dwav_F and dcnt_F,
' then restores the working directory.
Label_1:
        If objReader IsNot Nothing Then
            objReader.Close()
        End If
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt_F.ws = 0
        dwav_F.max_tim = 0.0#
        dwav_F.max = 0.0#
        dwav_F.max_wav = 0.0#
        dwav_F.title = ""

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

Label_2:
        objReader.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        dcnt_F.ws = 0
        dwav_F.max_tim = 0.0#
        dwav_F.max = 0.0#
        dwav_F.max_wav = 0.0#
        dwav_F.title = ""

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

Label_3:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    ''' <summary>
    ''' Shows Dialog3 modally, then displays a peak. With max_sw 0 it shows the signed max_wav.
    ''' Otherwise it gives the header magnitude the sign of max_wav, so max 2.5 and max_wav -2.1
    ''' show -2.5.
    ''' </summary>
    Private Sub Btn_0606_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0606.Click

        Dim sub_f As New Dialog3

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        sub_f.ShowDialog()
        sub_f.Dispose()
        If dwav_F.max_sw = 0 Then
            Txt_0601.Text = Format(dwav_F.max_wav, "")
        ElseIf dwav_F.max_wav < 0 Then
            Txt_0601.Text = Format(-dwav_F.max, "")
        Else
            Txt_0601.Text = Format(dwav_F.max, "")
        End If
    End Sub

End Class
