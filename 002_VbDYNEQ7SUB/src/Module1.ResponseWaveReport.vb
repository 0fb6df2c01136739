' Writes a Shift-JIS hardcopy report file for the seismic response acceleration waveform. FLIP_SW
' picks the output file name, the title line and the last two form file references.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Module Module1

    Public Sub wave_ans_prn()
        Dim i As Integer
        Dim flname As String
        Dim OP0 As System.IO.StreamWriter
        Dim detail As String
        Dim buf, ret As String
        Dim bf_t As String
        Dim bf_csv As String
        Dim samp As Double
        Dim sbase As Integer
        Dim speed As Integer
        Dim gain As Integer
        Dim steps As Integer
        'ハードコピー用
        ChDrive(DYN_PATH)
        ' The report file names below are relative, so they are created in DYN_PATH; these two
        ' calls run before the error handler is set.
        ChDir(DYN_PATH)
        On Error GoTo Err01

        ' The writer is opened with append False, so an existing report file is overwritten.
        If Form1.FLIP_SW = False Then
            'ファイル名
            OP0 = My.Computer.FileSystem.OpenTextFileWriter("JES00020.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
            'オープン
            OP0.WriteLine("地震応答解析")
        Else
            OP0 = My.Computer.FileSystem.OpenTextFileWriter("JES00F20.PDT", False, System.Text.Encoding.GetEncoding("shift_jis"))
            OP0.WriteLine("(FLIP解析) 地震応答解析")
        End If


        ' The header line is six dinf date and time values, each passed through moji with width
        ' argument 4, then eight spaces and dinf.df.
        buf = moji(4, Format(dinf.dt(0), ""))
        buf = buf & moji(4, Format(dinf.dt(1), ""))
        buf = buf & moji(4, Format(dinf.dt(2), ""))
        buf = buf & moji(4, Format(dinf.tm(0), ""))
        buf = buf & moji(4, Format(dinf.tm(1), ""))
        buf = buf & moji(4, Format(dinf.tm(2), ""))
        buf = buf & Space(8) & dinf.df
        OP0.WriteLine(buf)
        OP0.WriteLine("$M0 " & "地震応答解析結果")
        OP0.WriteLine("$0  " & "V2_GYO01.PFM")
        OP0.WriteLine("$M1 応答解析後の加速度波形")
        OP0.WriteLine("$0  " & "V2_GYO01.PFM")
        If Form1.FLIP_SW = False Then
            OP0.WriteLine("$0  " & "WAVE_ANS.PFM")
            OP0.WriteLine("$0                  " & "WAVE_ANS.PZK")
        Else
            OP0.WriteLine("$0  " & "WAVE_ANF.PFM")
            OP0.WriteLine("$0                  " & "WAVE_ANF.PZK")
        End If

        OP0.Close()
        ' Exit Sub keeps the success path from reaching the error message.
        Exit Sub
' On any error after the handler is set, a message is shown and the writer is closed if it was
' opened, leaving any partly written file in place.
Err01:
        MsgBox("地表面加速度波形の帳票作成に失敗しました。", MsgBoxStyle.Exclamation, "帳票エラー")
        If OP0 IsNot Nothing Then OP0.Close()
    End Sub

End Module
