' Writes the text input files for a dynamic calculation and saves the matching layout diagram as a
' bitmap, all into DYN_PATH. cal_data_make2 reads the shared dinf, dfil and dwav state and writes
' jsn_dat.jsn, one value per line, with a layout chosen by dinf.kijyun and dfil.tp or dfil.tp2. It
' then picks a diagram from the same selectors, copies it into Form1.Pic_BMP and saves it.
' cal_data_make3 writes the twav series to wave_ans. Both routines change the process's current
' drive and directory.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module Module1

    '動的物性モデル

    Sub cal_data_make2()
        ' Diagram selector taken from the same cases as the file contents; it stays 0 when no case
        ' matches, and then nothing is copied into Pic_BMP before the save.
        Dim ref_flm As Integer
        ' Slot index into hl, tgb, tgu, mg and ktg: tp 2, 3 and 9 use slot 0, and tp 1 and 4 use
        ' slot 1. Cases 7, 8 and 13 index slots 3, 4 and 5 directly.
        Dim filenum As Integer


        ' The file and bitmap names below are relative, so they resolve against DYN_PATH; these
        ' calls come before On Error, so a bad path raises to the caller.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim file As String
        file = "jsn_dat.jsn"

        On Error GoTo error2
        Dim objWriter As System.IO.StreamWriter
        ' Append is False, so an existing file is overwritten, and UTF8Encoding(False) writes no
        ' byte-order mark.
        objWriter = My.Computer.FileSystem.OpenTextFileWriter(file, False, New System.Text.UTF8Encoding(False))

        If (dinf.snd = 0) Or (dinf.kijyun = 0 And dfil.tp = 6) Or (dinf.kijyun = 0 And dfil.tp = 12) Then
            objWriter.WriteLine(dwav.tim2)
            objWriter.WriteLine("-1,1")
            objWriter.Close()

            ' Leaving here skips the diagram step, so no bitmap is written for these cases.
            Exit Sub
        End If




        If dinf.kijyun = 0 Then
            Select Case dfil.tp

                Case 1 To 4, 9

                    objWriter.WriteLine(dwav.tim2)
                    ' Code line: tp 1 gives "1,0", or "7,0" when ddm_sw is nonzero; tp 9 gives
                    ' "9,0"; tp 2, 3 and 4 write the bare tp value.
                    If dfil.tp = 1 And dfil.ddm_sw = 0 Then
                        objWriter.WriteLine("1,0")
                    ElseIf dfil.tp = 1 Then
                        objWriter.WriteLine("7,0")
                    ElseIf dfil.tp = 9 Then
                        objWriter.WriteLine("9,0")
                    Else
                        objWriter.WriteLine(dfil.tp)
                    End If

                    filenum = 0
                    Select Case dfil.tp
                        Case 2, 3, 9
                            filenum = 0
                        Case 1, 4
                            filenum = 1
                    End Select

                    objWriter.WriteLine(dfil.hl(filenum))

                    ' When tg_sw is nonzero, the two period lines come from cal_syuuki(0) and
                    ' cal_syuuki(1) instead of the stored pair; every structure case below uses
                    ' the same switch.
                    If dfil.tg_sw = 0 Then
                        objWriter.WriteLine(dfil.tgb(filenum))
                        objWriter.WriteLine(dfil.tgu(filenum))
                    Else
                        objWriter.WriteLine(cal_syuuki(0))
                        objWriter.WriteLine(cal_syuuki(1))

                    End If

                    objWriter.WriteLine(dfil.mg(filenum))
                    ' tp 4 shares slot 1 with tp 1 but writes a fixed 0.64 in place of ktg(1).
                    If dfil.tp = 4 Then
                        objWriter.WriteLine("0.64")
                    Else
                        objWriter.WriteLine(dfil.ktg(filenum))
                    End If

                ' tp 0 uses mm and mg2 instead of the slot arrays.
                Case 0
                    objWriter.WriteLine(dwav.tim2)
                    objWriter.WriteLine("0,0")
                    objWriter.WriteLine(dfil.mm)
                    objWriter.WriteLine(dfil.mg2)
                    objWriter.WriteLine("1.0")
                Case 7
                    objWriter.WriteLine(dwav.tim2)
                    objWriter.WriteLine("6,0")
                    objWriter.WriteLine(dfil.hl(3))

                    If dfil.tg_sw = 0 Then
                        objWriter.WriteLine(dfil.tgb(3))
                        objWriter.WriteLine(dfil.tgu(3))
                    Else
                        objWriter.WriteLine(cal_syuuki(0))
                        objWriter.WriteLine(cal_syuuki(1))

                    End If


                    objWriter.WriteLine(dfil.mg(3))
                    objWriter.WriteLine(dfil.ktg(3))

                    ' Flag 0 here, and 1 for tp 8, comes before jb_kc or jb_ks; tp 13 writes jb_kt
                    ' with no flag line.
                    objWriter.WriteLine("0")
                    objWriter.WriteLine(dfil.jb_kc)

                Case 8
                    objWriter.WriteLine(dwav.tim2)
                    objWriter.WriteLine("6,0")
                    objWriter.WriteLine(dfil.hl(4))

                    If dfil.tg_sw = 0 Then
                        objWriter.WriteLine(dfil.tgb(4))
                        objWriter.WriteLine(dfil.tgu(4))
                    Else
                        objWriter.WriteLine(cal_syuuki(0))
                        objWriter.WriteLine(cal_syuuki(1))

                    End If


                    objWriter.WriteLine(dfil.mg(4))
                    objWriter.WriteLine(dfil.ktg(4))

                    objWriter.WriteLine("1")
                    objWriter.WriteLine(dfil.jb_ks)


                Case 13

                    objWriter.WriteLine(dwav.tim2)
                    objWriter.WriteLine("13,0")
                    objWriter.WriteLine(dfil.hl(5))

                    If dfil.tg_sw = 0 Then
                        objWriter.WriteLine(dfil.tgb(5))
                        objWriter.WriteLine(dfil.tgu(5))
                    Else
                        objWriter.WriteLine(cal_syuuki(0))
                        objWriter.WriteLine(cal_syuuki(1))

                    End If


                    objWriter.WriteLine(dfil.mg(5))
                    objWriter.WriteLine(dfil.ktg(5))


                    objWriter.WriteLine(dfil.jb_kt)


            End Select


        End If

        ' With kijyun outside 0 and 1, neither branch writes anything to the file once it is
        ' opened.
        If dinf.kijyun = 1 Then
            Select Case dfil.tp2
                Case 0
                    objWriter.WriteLine(dwav.tim2)
                    objWriter.WriteLine("-1,1")

                Case 1
                    objWriter.WriteLine(dwav.tim2)
                    objWriter.WriteLine("11,1")
                    filenum = 1
                    objWriter.WriteLine(dfil.hl(filenum))

                    If dfil.tg_sw = 0 Then
                        objWriter.WriteLine(dfil.tgb(filenum))
                        objWriter.WriteLine(dfil.tgu(filenum))
                    Else
                        objWriter.WriteLine(cal_syuuki(0))
                        objWriter.WriteLine(cal_syuuki(1))

                    End If

                    objWriter.WriteLine(dfil.mg(filenum))
                    objWriter.WriteLine("1.0")


                ' In the slot where case 1 writes mg(1), case 2 writes a fixed 10.0.
                Case 2
                    objWriter.WriteLine(dwav.tim2)
                    objWriter.WriteLine("14,1")
                    filenum = 1
                    objWriter.WriteLine(dfil.hl(filenum))

                    If dfil.tg_sw = 0 Then
                        objWriter.WriteLine(dfil.tgb(filenum))
                        objWriter.WriteLine(dfil.tgu(filenum))
                    Else
                        objWriter.WriteLine(cal_syuuki(0))
                        objWriter.WriteLine(cal_syuuki(1))

                    End If

                    objWriter.WriteLine("10.0")
                    objWriter.WriteLine("1.0")

            End Select


        End If

        objWriter.Close()

        ' Example: tp 1 with ddm_sw 1 wrote "7,0" above, and here it gives ref_flm 1 and then 5,
        ' so Pic_係船岸土留め is the diagram saved.
        If dinf.kijyun = 0 Then

            Select Case dfil.tp
                Case 0

                    If dfil.mm = 0 Then
                        ref_flm = 9 '防波堤のマット無しの場合
                    Else
                        ref_flm = 10    '防波堤のマット有りの場合
                    End If
                Case 1, 4
                    ref_flm = 1
                    If dfil.ddm_sw = 1 Then ref_flm = 5  '控え直杭土留め

                Case 2
                    ref_flm = 2

                Case 3
                    ref_flm = 3

                Case 7
                    ref_flm = 4
                Case 8
                    ref_flm = 4
                Case 9
                    ref_flm = 6
                Case 13
                    ref_flm = 8
                ' Unlisted tp values leave after the file is closed but before any bitmap is
                ' saved.
                Case Else
                    Exit Sub
            End Select

        End If

        If dinf.kijyun = 1 Then

            Select Case dfil.tp2
                Case 0
                    ref_flm = 11  '漁港
                Case 1
                    ref_flm = 7
                Case 2
                    ref_flm = 12 '漁港控え直杭
            End Select
        End If

        ' Each number assigns one picture's image to Pic_BMP; 9 and 10 depend on whether dfil.mm
        ' is zero.
        If ref_flm = 1 Then Form1.Pic_BMP.Image = Form1.Pic_係船岸1.Image  '配置図　岸壁
        If ref_flm = 10 Then Form1.Pic_BMP.Image = Form1.Pic_防波堤マット有.Image  '防波堤マット有
        If ref_flm = 9 Then Form1.Pic_BMP.Image = Form1.Pic_防波堤マット無.Image  '防波堤マット無
        If ref_flm = 5 Then Form1.Pic_BMP.Image = Form1.Pic_係船岸土留め.Image  '係船岸土留め
        If ref_flm = 2 Then Form1.Pic_BMP.Image = Form1.Pic_控え直杭1.Image  '配置図　直杭式土留め
        If ref_flm = 3 Then Form1.Pic_BMP.Image = Form1.Pic_控え組杭1.Image  '配置図　組杭式土留め
        If ref_flm = 4 Then Form1.Pic_BMP.Image = Form1.Pic_自立矢板1.Image  '配置図　自立矢板
        If ref_flm = 6 Then Form1.Pic_BMP.Image = Form1.Pic_二重矢板1.Image  '配置図　二重矢板
        If ref_flm = 8 Then Form1.Pic_BMP.Image = Form1.Pic_セル式1.Image  '配置図　セル式

        If ref_flm = 11 Then Form1.Pic_BMP.Image = Form1.Pic_漁港.Image  '配置図　漁港
        If ref_flm = 7 Then Form1.Pic_BMP.Image = Form1.Pic_漁港係船岸.Image  '配置図　漁港係船岸
        If ref_flm = 12 Then Form1.Pic_BMP.Image = Form1.Pic_漁港控え直杭1.Image  '配置図　漁港控え直杭

        Form1.Pic_BMP.Refresh()
        Dim g As Graphics = Graphics.FromImage(Form1.Pic_BMP.Image)

        ' FLIP_SW picks between the two bitmap names, so the flipped and unflipped diagrams can
        ' both exist in DYN_PATH.
        If Form1.FLIP_SW = False Then
            Form1.Pic_BMP.Image.Save("フィルター.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        Else
            Form1.Pic_BMP.Image.Save("フィルターF.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        End If
        g.Dispose()
        Exit Sub
' A runtime error after the On Error line, such as a failed file open or bitmap save, ends here
' with a critical message box.
error2:
        If g IsNot Nothing Then g.Dispose()
        MsgBox("計算用ﾌｧｲﾙの出力エラー。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")

    End Sub


    ''' <summary>
    ''' Writes twav to wave_ans as a header line with the sample count and time step, then one
    ''' sample per line; there is no error handler, so failures raise to the caller.
    ''' </summary>
    Sub cal_data_make3()


        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Dim file As String
        file = "wave_ans"

        Dim objWriter As System.IO.StreamWriter
        objWriter = My.Computer.FileSystem.OpenTextFileWriter(file, False, New System.Text.UTF8Encoding(False))

        ' Example: ws 1200 and tim 0.01 give " 1200" followed by "         0.01 ".
        objWriter.WriteLine(VB.Format(twav.ws, " #####") + VB.Format(twav.tim, "         0.00 "))

        Dim i As Long
        ' When ws is 0, only the header is written; dat must hold entries 0 to ws-1.
        For i = 0 To twav.ws - 1
            objWriter.WriteLine(twav.dat(i).ToString)
        Next
        objWriter.Close()

    End Sub
End Module
