' Draws log–log charts of dacs.dat2 or dacs.dat3 against dacs.pit on a 380 by 378 pixel plot, with
' the axis labels painted into a separate picture. It also handles the controls that set the axis
' limits, loads a whitespace- or comma-separated wave file into twav, runs ospe_cal with a
' progress bar and checks the filter settings before opening Dialog12. Each painter takes a
' Graphics made from a PictureBox image, and the caller disposes it. The painters and the handlers
' share the form-level dacs, dfil, dinf and twav state, and some painters save and restore dfil
' fields around their own temporary changes.
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots the dat2 curve with the period range taken from Txt_0505 and the value range from
    ''' Txt_0504. Both axes are base-10 logarithmic, and the lower limit of each is fixed at 0.1.
    ''' </summary>
    Private Sub myPainting_出力応答スペクトル(ByVal g As Graphics)
        Dim a, x, y As Integer
        Dim freq, freq2 As Double
        Dim gx, gy, gy2, gh As Double

        g.Clear(Color.White)
        Pic_出力応答スペクトル.Refresh()
        gx = 380 : gh = 378
        Dim fmin As Double = 0.1
        Dim fmax As Double = Val(Txt_0505.Text)
        Dim gmin2 As Double = 0.1
        Dim gmax2 As Double = Val(Txt_0504.Text)

        ' Val returns 0 for non-numeric text, so an empty or invalid maximum falls back to 10 or
        ' 1000 here, which also keeps the log span above zero.
        If fmin >= fmax Then fmax = 10
        If gmin2 >= gmax2 Then gmax2 = 1000
        dinf.sp_min = fmin
        dinf.sp_max = fmax
        Dim blackPen As Pen = New Pen(Color.LightGray)
        ' Sets pixels per decade: with fmin 0.1 and fmax 10, gy = 380 / 2 = 190, so a period of 1
        ' lands at x = 380 - (1 - 0) * 190 = 190.
        gy = gx / (Math.Log10(fmax) - Math.Log10(fmin))

        ' For each decade start 10^a inside the range, draws nine gridlines at 2·10^a through
        ' 10·10^a. For example, the 0.1 decade gives lines at 0.2, 0.3, …, 1.0.
        For a = -6 To 4
            freq = 10 ^ a
            If freq >= fmin AndAlso freq <= fmax Then
                freq2 = freq
                y = gh
                For k As Integer = 1 To 9
                    freq2 = freq2 + freq
                    x = gx - (Math.Log10(fmax) - Math.Log10(freq2)) * gy
                    g.DrawLine(blackPen, x, 0, x, y)
                Next
            End If
        Next
        ' Y grows downward from the top value: with gmax2 1000, gy2 = 378 / 4 = 94.5, so a value
        ' of 10 maps to y = (3 - 1) * 94.5 = 189.
        gy2 = gh / (Math.Log10(gmax2) - Math.Log10(gmin2))
        For a = -6 To 4
            freq = 10 ^ a
            If freq >= gmin2 AndAlso freq <= gmax2 Then
                x = gx
                freq2 = freq
                For k As Integer = 1 To 9
                    freq2 = freq2 + freq
                    y = (Math.Log10(gmax2) - Math.Log10(freq2)) * gy2
                    g.DrawLine(blackPen, 0, y, x, y)
                Next
            End If
        Next
        ' The frame is drawn after the gridlines so it sits on top of them along the plot edges.
        blackPen.Color = Color.Black
        g.DrawLine(blackPen, 0, 0, 0, 377)
        g.DrawLine(blackPen, 0, 0, 379, 0)
        g.DrawLine(blackPen, 0, 377, 379, 377)
        g.DrawLine(blackPen, 379, 0, 379, 377)
        Pic_出力応答スペクトル.Refresh()
        ' With no computed data only the empty grid and frame stay visible; Btn_0500_Click relies
        ' on this after it sets dacs.cnt to 0.
        If dacs.cnt = 0 OrElse dacs.dat2.Length = 1 Then
            blackPen.Dispose()
            Exit Sub
        End If
        Dim a1, b1, a2, b2 As Integer
        ' The curve is drawn as a polyline that starts at the first point, and each segment reuses
        ' the previous end point.
        a1 = gx - (Math.Log10(fmax) - Math.Log10(dacs.pit(0))) * gy
        b1 = (Math.Log10(gmax2) - Math.Log10(dacs.dat2(0))) * gy2

        For a = 1 To dacs.dat2.Length - 2
            a2 = gx - (Math.Log10(fmax) - Math.Log10(dacs.pit(a))) * gy
            b2 = (Math.Log10(gmax2) - Math.Log10(dacs.dat2(a))) * gy2
            g.DrawLine(blackPen, a1, b1, a2, b2)
            a1 = a2 : b1 = b2
        Next

        Pic_出力応答スペクトル.Refresh()
        blackPen.Dispose()

    End Sub
    ''' <summary>
    ''' Draws the same chart for dat3 with fixed ranges of 0.1–10 and 0.1–1000, plus optional
    ''' shading between the periods sbs1 and sbs2 and red guide lines at the peak.
    ''' </summary>
    Private Sub myPainting_出力応答スペクトル2(ByVal g As Graphics)
        Dim a, x, y As Integer
        Dim freq, freq2 As Double
        Dim gx, gy, gy2, gh As Double
        Dim xm, ym As Single
        Dim a1, b1, a2, b2 As Integer

        g.Clear(Color.White)
        Pic_出力応答スペクトル.Refresh()
        gx = 380 : gh = 378
        Dim fmin As Double = 0.1
        Dim fmax As Double = 10
        Dim gmin2 As Double = 0.1
        Dim gmax2 As Double = 1000

        If fmin >= fmax Then fmax = 10
        If gmin2 >= gmax2 Then gmax2 = 1000
        Dim blackPen As Pen = New Pen(Color.LightGray)
        gy = gx / (Math.Log10(fmax) - Math.Log10(fmin))
        gy2 = gh / (Math.Log10(gmax2) - Math.Log10(gmin2))
        '=============================================================================================
        Dim w01 As Double
        ' Keeps the incoming sb_gal so it can be put back at the end, because the shading step
        ' overwrites it with the peak that it finds.
        w01 = dfil.sb_gal
        If dfil.sbs_sw = 1 Then
            Dim xa(999), ya(999) As Double
            Dim ym1 As Double = 0
            Dim sbs3, sbs4 As Double
            ' Orders the two bounds so the band test works whichever way round sbs1 and sbs2 were
            ' entered.
            If dfil.sbs1 <= dfil.sbs2 Then
                sbs3 = dfil.sbs1 : sbs4 = dfil.sbs2
            Else
                sbs3 = dfil.sbs2 : sbs4 = dfil.sbs1
            End If
            Dim hp, hp1 As Point()
            hp = New Point(999) {}
            Dim iel = 0
            a1 = gx - (Math.Log10(fmax) - Math.Log10(dacs.pit(0))) * gy
            b1 = (Math.Log10(gmax2) - Math.Log10(dacs.dat3(0))) * gy2

            For a = 0 To dacs.cnt - 1
                ' Points inside the band become polygon vertices, and the largest dat3 in the band
                ' and its period are recorded as the peak in dfil.
                If dacs.pit(a) <= sbs4 And dacs.pit(a) >= sbs3 Then
                    If ym1 < dacs.dat3(a) Then
                        ym1 = dacs.dat3(a)
                        dfil.sbs = dacs.pit(a)
                    End If
                    hp(iel).X = gx - (Math.Log10(fmax) - Math.Log10(dacs.pit(a))) * gy
                    hp(iel).Y = (Math.Log10(gmax2) - Math.Log10(dacs.dat3(a))) * gy2
                    iel = iel + 1
                End If
            Next
            ' Closes the polygon down to the bottom edge (y 377), below the last and the first
            ' in-band points, so the fill covers the area under the curve.
            If iel > 0 Then
                hp(iel).X = hp(iel - 1).X : hp(iel).Y = 377
                iel = iel + 1
                hp(iel).X = hp(0).X : hp(iel).Y = 377
                iel = iel + 1
            End If
            Dim hp2() As Point
            ReDim hp2(iel - 1)
            For a = 0 To iel - 1
                hp2(a) = hp(a)
            Next
            ' Filling comes before the gridlines and the curve so that both are drawn over the
            ' shaded area.
            If iel > 0 Then g.FillPolygon(Brushes.MistyRose, hp2, Drawing2D.FillMode.Alternate)
            dfil.sb_gal = ym1
        End If

        '=============================================================================================

        For a = -6 To 4
            freq = 10 ^ a
            If freq >= fmin AndAlso freq <= fmax Then
                freq2 = freq
                y = gh
                For k As Integer = 1 To 9
                    freq2 = freq2 + freq
                    x = gx - (Math.Log10(fmax) - Math.Log10(freq2)) * gy
                    g.DrawLine(blackPen, x, 0, x, y)
                Next
            End If
        Next
        For a = -6 To 4
            freq = 10 ^ a
            If freq >= gmin2 AndAlso freq <= gmax2 Then
                x = gx
                freq2 = freq
                For k As Integer = 1 To 9
                    freq2 = freq2 + freq
                    y = (Math.Log10(gmax2) - Math.Log10(freq2)) * gy2
                    g.DrawLine(blackPen, 0, y, x, y)
                Next
            End If
        Next
        blackPen.Color = Color.Black
        g.DrawLine(blackPen, 0, 0, 0, 377)
        g.DrawLine(blackPen, 0, 0, 379, 0)
        g.DrawLine(blackPen, 0, 377, 379, 377)
        g.DrawLine(blackPen, 379, 0, 379, 377)
        Pic_出力応答スペクトル.Refresh()
        If dacs.cnt = 0 OrElse dacs.dat3.Length = 1 Then blackPen.Dispose() : Exit Sub
        a1 = gx - (Math.Log10(fmax) - Math.Log10(dacs.pit(0))) * gy
        b1 = (Math.Log10(gmax2) - Math.Log10(dacs.dat3(0))) * gy2

        For a = 1 To dacs.dat3.Length - 2
            a2 = gx - (Math.Log10(fmax) - Math.Log10(dacs.pit(a))) * gy
            b2 = (Math.Log10(gmax2) - Math.Log10(dacs.dat3(a))) * gy2
            g.DrawLine(blackPen, a1, b1, a2, b2)
            a1 = a2 : b1 = b2
        Next

        ' When a peak exists, draws a red vertical line from it down to the bottom of the plot and
        ' a red horizontal line from it to the left edge.
        If dfil.sbs > 0.0001 AndAlso dfil.sb_gal > 0 Then

            blackPen.Color = Color.Red
            a1 = gx - (Math.Log10(fmax) - Math.Log10(dfil.sbs)) * gy : b1 = (Math.Log10(gmax2) - Math.Log10(dfil.sb_gal)) * gy2
            a2 = gx - (Math.Log10(fmax) - Math.Log10(dfil.sbs)) * gy : b2 = (Math.Log10(gmax2) - Math.Log10(gmin2)) * gy2
            g.DrawLine(blackPen, a1, b1, a2, b2)
            ' The x for fmin works out to 0, so this segment runs to the left border.
            a2 = gx - (Math.Log10(fmax) - Math.Log10(fmin)) * gy : b2 = (Math.Log10(gmax2) - Math.Log10(dfil.sb_gal)) * gy2
            g.DrawLine(blackPen, a1, b1, a2, b2)


        End If
        Pic_出力応答スペクトル.Refresh()
        ' Leaves dfil.sbs equal to sbs1 and puts back the saved sb_gal, so the peak found here
        ' does not stay in dfil after painting.
        dfil.sbs = dfil.sbs1
        dfil.sb_gal = w01
        blackPen.Dispose()
    End Sub

    ''' <summary>
    ''' Paints the axis labels that match myPainting_出力応答スペクトル: one label per decade on each axis,
    ''' read from the same text boxes with the same fallbacks.
    ''' </summary>
    Private Sub myPainting_出力応答スペクトル軸値(ByVal g As Graphics)
        Dim a, d, e As Integer
        Dim freq, freq2 As Double
        Dim gx, gy, gy2, gh As Double
        Dim xm, ym As Single
        Dim decimalPointLevel As Integer
        Dim blackPen As Pen = New Pen(Color.Black)
        Dim fontXY As Font = New Font("ＭＳ ゴシック", 9)
        g.Clear(SystemColors.Control)
        Pic_出力応答スペクトル軸値.Refresh()
        gx = 380 : gh = 378
        Dim fmin As Double = 0.1
        Dim fmax As Double = Val(Txt_0505.Text)
        Dim gmin2 As Double = 0.1
        Dim gmax2 As Double = Val(Txt_0504.Text)

        If fmin >= fmax Then fmax = 10
        If gmin2 >= gmax2 Then gmax2 = 1000
        dinf.sp_min = fmin
        dinf.sp_max = fmax
        gy = gx / (Math.Log10(fmax) - Math.Log10(fmin))

        For a = -6 To 4
            freq = 10 ^ a
            If freq >= fmin AndAlso freq <= fmax Then
                freq2 = freq : e = gh
                d = gx - (Math.Log10(fmax) - Math.Log10(freq2)) * gy
                Dim lenxx As String = freq2.ToString
                ' Shifts longer labels left by 3.6 pixels per extra character. For example, "0.1"
                ' has length 3, so the shift is 2 * 3.6 = 7.2, stored as 7.
                decimalPointLevel = (Len(lenxx) - 1) * 9 * 0.4
                g.DrawString(freq2.ToString, fontXY, Brushes.Black, d + 57 - decimalPointLevel, e + 17)


            End If
        Next
        gy2 = gh / (Math.Log10(gmax2) - Math.Log10(gmin2))
        For a = -6 To 4
            freq = 10 ^ a
            If freq >= gmin2 AndAlso freq <= gmax2 Then
                freq2 = freq
                d = gx
                e = (Math.Log10(gmax2) - Math.Log10(freq2)) * gy2
                ' Pads each value label on the left with spaces to six characters so the labels
                ' line up on the right. For example, "1000" gets two spaces.
                Dim lenxx As String = Space(6 - Len(freq2.ToString)) & freq2.ToString
                g.DrawString(lenxx, fontXY, Brushes.Black, 18, e + 4)

            End If
        Next
        g.DrawString("周期（秒）", fontXY, Brushes.Black, 230, 410)
        Pic_出力応答スペクトル軸値.Refresh()
        fontXY.Dispose()
        blackPen.Dispose()
    End Sub
    ''' <summary>
    ''' Paints the labels for the fixed-range chart and also marks the peak period and the peak
    ''' value in red.
    ''' </summary>
    Private Sub myPainting_出力応答スペクトル軸値2(ByVal g As Graphics)
        Dim a, d, e As Integer
        Dim freq, freq2 As Double
        Dim gx, gy, gy2, gh As Double
        Dim xm, ym As Single
        Dim decimalPointLevel As Integer
        Dim blackPen As Pen = New Pen(Color.Black)
        Dim fontXY As Font = New Font("ＭＳ ゴシック", 9)
        g.Clear(SystemColors.Control)
        Pic_出力応答スペクトル軸値.Refresh()
        gx = 380 : gh = 378
        Dim fmin As Double = 0.1
        Dim fmax As Double = 10
        Dim gmin2 As Double = 0.1
        Dim gmax2 As Double = 1000

        If fmin >= fmax Then fmax = 10
        If gmin2 >= gmax2 Then gmax2 = 1000
        gy = gx / (Math.Log10(fmax) - Math.Log10(fmin))

        For a = -6 To 4
            freq = 10 ^ a
            If freq >= fmin AndAlso freq <= fmax Then
                freq2 = freq : e = gh
                d = gx - (Math.Log10(fmax) - Math.Log10(freq2)) * gy
                Dim lenxx As String = freq2.ToString
                decimalPointLevel = (Len(lenxx) - 1) * 9 * 0.4
                g.DrawString(freq2.ToString, fontXY, Brushes.Black, d + 57 - decimalPointLevel, e + 17)

            End If
        Next
        ' Saves sbs and sb_gal because the peak search below writes into them, and they are
        ' restored before returning.
        Dim w01, w02 As Double
        w01 = dfil.sbs
        w02 = dfil.sb_gal
        If dfil.sbs_sw = 1 Then
            Dim sbs3, sbs4 As Double
            Dim ym1 As Double = 0
            If dfil.sbs1 <= dfil.sbs2 Then
                sbs3 = dfil.sbs1 : sbs4 = dfil.sbs2
            Else
                sbs3 = dfil.sbs2 : sbs4 = dfil.sbs1
            End If
            ' Repeats the band peak search of myPainting_出力応答スペクトル2. When sbs_sw is not 1, the
            ' stored dfil.sbs and sb_gal are labelled as they are.
            For a = 0 To dacs.cnt - 1
                If dacs.pit(a) <= sbs4 And dacs.pit(a) >= sbs3 Then
                    If ym1 < dacs.dat3(a) Then
                        ym1 = dacs.dat3(a)
                        dfil.sbs = dacs.pit(a)
                        dfil.sb_gal = ym1

                    End If
                End If
            Next
        End If
        ' The peak period is printed with three decimals under the x axis, at the x of the red
        ' vertical line.
        d = gx - (Math.Log10(fmax) - Math.Log10(dfil.sbs)) * gy : e = gh
        Dim lenxx1 As String = Space(6 - Len(Format(dfil.sbs, "###0.000"))) & Format(dfil.sbs, "###0.000")
        g.DrawString(lenxx1, fontXY, Brushes.Red, d + 50, e + 17)


        gy2 = gh / (Math.Log10(gmax2) - Math.Log10(gmin2))
        For a = -6 To 4
            freq = 10 ^ a
            If freq >= gmin2 AndAlso freq <= gmax2 Then
                freq2 = freq
                d = gx
                e = (Math.Log10(gmax2) - Math.Log10(freq2)) * gy2

                Dim lenxx As String = Space(6 - Len(freq2.ToString)) & freq2.ToString
                g.DrawString(lenxx, fontXY, Brushes.Black, 18, e + 4)


            End If
        Next
        g.DrawString("周期（秒）", fontXY, Brushes.Black, 230, 410)
        ' e keeps its last gridline value unless sb_gal is positive, and the label below is drawn
        ' only for a positive sb_gal.
        d = gx : If dfil.sb_gal > 0 Then e = (Math.Log10(gmax2) - Math.Log10(dfil.sb_gal)) * gy2
        ' The decimal count depends on size: above 100 none, above 10 one, above 1 two, otherwise
        ' three. For example, 12.34 becomes "  12.3".
        If dfil.sb_gal > 100 Then
            Dim lenxx As String = Space(6 - Len(Format(dfil.sb_gal, "###0"))) & Format(dfil.sb_gal, "###0")
            g.DrawString(lenxx, fontXY, Brushes.Red, 18, e + 6)
        ElseIf dfil.sb_gal > 10 Then
            Dim lenxx As String = Space(6 - Len(Format(dfil.sb_gal, "###0.0"))) & Format(dfil.sb_gal, "###0.0")

            g.DrawString(lenxx, fontXY, Brushes.Red, 18, e + 6)
        ElseIf dfil.sb_gal > 1 Then
            Dim lenxx As String = Space(6 - Len(Format(dfil.sb_gal, "###0.00"))) & Format(dfil.sb_gal, "###0.00")

            g.DrawString(lenxx, fontXY, Brushes.Red, 18, e + 6)
        ElseIf dfil.sb_gal > 0 Then
            Dim lenxx As String = Space(6 - Len(Format(dfil.sb_gal, "###0.000"))) & Format(dfil.sb_gal, "###0.000")

            g.DrawString(lenxx, fontXY, Brushes.Red, 18, e + 6)
        End If

        Pic_出力応答スペクトル軸値.Refresh()
        dfil.sbs = w01
        dfil.sb_gal = w02
        fontXY.Dispose()
        blackPen.Dispose()

    End Sub



    ''' <summary>
    ''' Me.Visible is false while the form is still being set up, so text assignments made then do
    ''' not trigger a redraw here.
    ''' </summary>
    Private Sub Txt_0401_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0402.TextChanged, Txt_0401.TextChanged
        If Me.Visible Then
            Call ospe_disp(0)
            dinf.sp_max = Val(Txt_0402.Text)
            Txt_0134.Text = Txt_0402.Text
        End If
    End Sub

    ''' <summary>
    ''' Accepts an axis maximum whose magnitude is above 0 and below 10000; any other value leaves
    ''' the display unchanged.
    ''' </summary>
    Private Sub Txt_0503_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0503.TextChanged

        If Math.Abs(Val(Txt_0503.Text)) > 0 AndAlso Math.Abs(Val(Txt_0503.Text)) < 10000 Then
            If (-0.0000001) > Val(Txt_0503.Text) Then
                MsgBox("加速度軸の最大値は絶対値で設定します。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "注意")
                ' Removing the minus sign sets Text again and raises this handler once more, which
                ' then redraws with the positive value.
                Txt_0503.Text = Txt_0503.Text.Replace("-", "")
            End If
            ' When FILTER_SW is on, wave_disp runs once with it off and once with it on, and the
            ' flag ends up back at True.
            If FILTER_SW = False Then
                Call wave_disp(1)
            Else
                FILTER_SW = False
                Call wave_disp(1)
                FILTER_SW = True
                Call wave_disp(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecking disables the text box and still redraws. Checking enables it but redraws only
    ''' when the current value is in range.
    ''' </summary>
    Private Sub Chk_0500_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_0500.CheckedChanged
        If Chk_0500.Checked = False Then
            Txt_0503.Enabled = False
        Else
            Txt_0503.Enabled = True
            If Not (Math.Abs(Val(Txt_0503.Text)) > 0 AndAlso Math.Abs(Val(Txt_0503.Text)) < 10000) Then Exit Sub
        End If
        If FILTER_SW = False Then
            Call wave_disp(1)
        Else
            FILTER_SW = False
            Call wave_disp(1)
            FILTER_SW = True
            Call wave_disp(1)
        End If


    End Sub
    ''' <summary>
    ''' Loads a wave file into twav, then redraws the wave charts and resets the spectrum and
    ''' Fourier charts and the result grid.
    ''' </summary>
    Private Sub Btn_0500_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0500.Click
        ' Errors before the dialog closes just restore the current directory. During reading,
        ' ErrorHandler1 closes the reader and clears twav.
        On Error GoTo ErrorHandler
        Dim filename, sep As String
        Dim slen, iel As Integer
        Dim name As Long
        Dim xmax As Double
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = vbNullString Then
            Wave_path = DYN_PATH & "\WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")
            slen = Len(Wave_path)
            ' Scans backward for the last backslash, and name counts the characters after it. For
            ' "C:\W\a.txt" name becomes 5, so Left keeps "C:\W\". With no backslash, name ends at
            ' slen and the path becomes empty.
            For name = 0 To slen - 1
                If "\" = Mid(Wave_path, slen - name, 1) Then
                    Exit For
                End If
            Next
            Wave_path = Microsoft.VisualBasic.Left(Wave_path, slen - name)
        End If
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.InitialDirectory = Wave_path
        OpenFileDialog3.Filter = "すべてのファイル (*.*)|*.*"
        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Wave_path = OpenFileDialog3.FileName
        On Error GoTo 0

        filename = OpenFileDialog3.FileName
        On Error GoTo ErrorHandler1
        slen = Len(filename)
        For name = 0 To slen - 1
            If "\" = Mid(filename, slen - name, 1) Then
                Exit For
            End If
        Next
        ' Uses the same backward scan, so Right returns only the file name, "a.txt" in the example
        ' above.
        sep = Microsoft.VisualBasic.Right(filename, name)
        twav.title = sep
        lbl_title.Text = ""
        Dim MyReader As New System.IO.StreamReader(filename, System.Text.Encoding.GetEncoding("shift_jis"))
        xmax = 0 : iel = 0
        While Not MyReader.EndOfStream
            Dim lineText, Tokens() As String
            Dim intCount As Long
            ' Tabs and spaces are turned into commas, so any mix of these separators splits the
            ' line into tokens. Empty tokens are skipped.
            lineText = MyReader.ReadLine.Trim(" "c)
            lineText = lineText.Replace(vbTab, ",")
            lineText = lineText.Replace(" ", ",")
            Tokens = lineText.Split(","c)
            For intCount = 0 To Tokens.Count - 1
                If Tokens(intCount).Equals("") Then Continue For
                ' The first non-empty token is the sample count ws, the second is the time step,
                ' and every later token is a sample. Tokens are numbered across lines.
                If iel = 0 Then
                    twav.ws = Val(Tokens(intCount))
                    ' More than 32768 samples are refused unless FLIP_SW is set.
                    If twav.ws > 32768 And FLIP_SW = False Then GoTo ErrorHandler3
                    ' ReDim to ws gives ws + 1 slots, which is more than enough for the ws samples
                    ' stored at indices 0 to ws - 1.
                    ReDim twav.dat(twav.ws)
                ElseIf iel = 1 Then
                    twav.tim = Val(Tokens(intCount))
                    dwav.tim2 = Val(Tokens(intCount))
                Else
                    twav.dat(iel - 2) = Val(Tokens(intCount))
                    If xmax < Math.Abs(twav.dat(iel - 2)) Then
                        xmax = Math.Abs(twav.dat(iel - 2))
                        ' Records the time of the largest absolute sample as the time step times
                        ' its 1-based index. For example, a step of 0.01 and index 4 give 0.05.
                        twav.max_tim = twav.tim * (iel - 2 + 1)
                        twav.max_wav = twav.dat(iel - 2)
                    End If
                End If
                iel = iel + 1
                ' Reading stops after ws + 2 tokens, so any trailing content in the file is
                ' ignored.
                If iel = twav.ws + 2 Then GoTo Read_Done

            Next
        End While
Read_Done:
        MyReader.Close()
        Call SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)
        Call cal_data_make3()
        FILTER_SW = False
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Dim g As Graphics = Graphics.FromImage(Pic_出力地震波.Image)
        Call myPainting_出力地震波(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_出力地震波軸値.Image)
        Call myPainting_出力地震波軸値(g)
        ' Zeroing the counts makes the spectrum painters below draw only empty frames until the
        ' spectra are computed again.
        dacs.cnt = 0
        dafs.cnt = 0
        For i1 As Integer = 0 To AeC_GRID10.RowCount - 1
            AeC_GRID10.Rows(i1).HeaderCell.Value = ""
            For i2 As Integer = 0 To AeC_GRID10.ColumnCount - 1
                AeC_GRID10.Rows(i1).Cells(i2).Value = ""
            Next
        Next
        g.Dispose()
        g = Graphics.FromImage(Pic_出力応答スペクトル.Image)
        Call myPainting_出力応答スペクトル(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_出力応答スペクトル軸値.Image)
        Call myPainting_出力応答スペクトル軸値(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
        Call myPainting_出力フーリエスペクトル(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        Call myPainting_出力フーリエスペクトル軸値(g)
        g.Dispose()
        ' If the step is under 0.001 or there are no samples, control falls through into
        ' ErrorHandler1, which reports the file as unreadable and clears twav.
        If twav.tim >= 0.001 And twav.ws >= 1 Then
            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            READ_SW = True
            Exit Sub
        End If
ErrorHandler1:
        If g IsNot Nothing Then g.Dispose()
        MyReader.Close()
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        twav.ws = 0 : twav.max_tim = 0 : twav.max_wav = 0 : twav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Exit Sub
ErrorHandler3:
        MyReader.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        twav.ws = 0 : twav.max_tim = 0 : twav.max_wav = 0 : twav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Exit Sub
ErrorHandler:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs ospe_cal with the progress bar sized to dinf.sp_bun, then redraws with ospe_disp(1) and
    ''' resets the bar to 0.
    ''' </summary>
    Private Sub Btn_0503_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0503.Click
        Dim fmin, fmax, gmin2, gmax2 As Double
        ' Hiding the button while ospe_cal runs prevents a second click from starting another run.
        Btn_0503.Visible = False
        PrgBar_02.Maximum = dinf.sp_bun
        PrgBar_02.Minimum = 0
        PrgBar_02.Step = 1 '増加量を設定する
        PrgBar_02.Style = ProgressBarStyle.Continuous
        PrgBar_02.Value = 0
        fmin = 0.1 : fmax = Val(Txt_0505.Text)
        gmin2 = 0.1 : gmax2 = Val(Txt_0504.Text)
        If fmin >= fmax Then fmax = 10
        If gmin2 >= gmax2 Then gmax2 = 1000
        dinf.sp_min = fmin
        dinf.sp_max = fmax
        ' Txt_0134 is given fmax formatted as a whole number.
        Txt_0134.Text = Format(fmax, "0")
        Call ospe_cal(1)
        Btn_0503.Visible = True
        Call ospe_disp(1)
        PrgBar_02.Value = 0

    End Sub

    ''' <summary>
    ''' Works like the Txt_0401/0402 handler, but uses ospe_disp(1) and copies the maximum from
    ''' Txt_0505.
    ''' </summary>
    Private Sub Txt_0504_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0505.TextChanged, Txt_0504.TextChanged
        If Me.Visible Then
            ospe_disp(1)
            dinf.sp_max = Val(Txt_0505.Text)
            Txt_0134.Text = Txt_0505.Text
        End If
    End Sub

    Private Sub Txt_0506_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0507.TextChanged, Txt_0506.TextChanged
        If Me.Visible Then Call fsp_disp()


    End Sub
    ''' <summary>
    ''' Opens Dialog12 only if the values shown in Lbl_0505 to Lbl_0509 still equal the current dfil
    ''' and dinf settings.
    ''' </summary>
    Private Sub Btn_0504_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0504.Click
        Dim ismatch As Boolean
        ismatch = True
        If Val(Lbl_0505.Text) <> dfil.sbs Then ismatch = False

        ' Lbl_0506 is compared with sbg when dfil.tp is 6 and with khg when dfil.tp is 12. For any
        ' other type, that label is not checked.
        If dfil.tp = 6 Then
            If Val(Lbl_0506.Text) <> dfil.sbg Then ismatch = False
        End If
        If dfil.tp = 12 Then
            If Val(Lbl_0506.Text) <> dfil.khg Then ismatch = False
        End If

        If Val(Lbl_0507.Text) <> dinf.sp_bun Then ismatch = False
        If Val(Lbl_0508.Text) <> dinf.sp_min Then ismatch = False
        If Val(Lbl_0509.Text) <> dinf.sp_max Then ismatch = False

        ' Any mismatch shows a warning to run the full calculation or the filter again, and the
        ' dialog is not opened.
        If ismatch = False Then
            MsgBox("フィルター条件が変更されています。一括計算、もしくはフィルター処理を再度行って下さい。", MsgBoxStyle.Exclamation, "更新確認")
            Exit Sub
        End If
        Dim Dialog As Dialog12 = New Dialog12
        Dialog.ShowDialog()
        Dialog.Dispose()
    End Sub
End Class
