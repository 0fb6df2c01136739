' Shows the shear stress time history of one chosen layer as a line chart, with a separate axis
' image, and counts stress waves against a fraction of the peak. Choosing a layer in Cmb_d1501
' reloads the series into dat through stras_read and then redraws both images through stras_disp.
' Changing the start time, the end time, the end-at-peak check box or the wave-count option does
' the same. stras_read fills dat from fixed-width columns of STRAS.TXT, or from ssendan_F when
' Form1.FLIP_SW is set. Both painting methods then share dat, twav.tim and the same scaling rules,
' so the axis labels match the curve, and the 0.65 count stores each wave's largest absolute
' stress in peek.
Imports System.Drawing.Drawing2D
Imports Vb_DYNEQ7_SUB.Module1

Public Class Dialog15

    ' A return value of OK in the DialogResult property
    ' allows the Click event to close the form without 
    ' any extra code.
    '
    ' データ項目：dat
#Region "宣言 "
    ''' <summary>
    ''' Shear stress series of the selected layer, one value per time step; stras_read resizes it on
    ''' every load, and both painting methods read it.
    ''' </summary>
    Dim dat() As Double
    ''' <summary>
    ''' Per-wave maximum absolute stress for the 0.65 count, one entry per counted wave, starting
    ''' with 100 slots and grown as needed.
    ''' </summary>
    Dim peek(99) As Double
    ''' <summary>
    ''' Number of peek entries to list in the message box; it is reset to zero before each reload,
    ''' and the list is shown only when it is positive.
    ''' </summary>
    Dim pcnt As Integer

    Private bmap_せん断時刻歴 As System.Drawing.Bitmap
    Private bmap_せん断時刻歴軸値 As System.Drawing.Bitmap
#End Region

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles Pic_せん断時刻歴軸値.Click

    End Sub

    Private Sub Dialog15_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Only layers whose esw flag is zero are offered, and each item is the 1-based layer
        ' number (index 0 shows as 1), which every handler passes straight to stras_read.
        Cmb_d1501.DataSource = Nothing
        Cmb_d1501.Items.Clear()

        For i = 0 To (dcnt.cal_ns - 1)
            If deki(i).esw = 0 Then
                Cmb_d1501.Items.Add((i + 1))
            End If
        Next

        ' The bitmaps are created once, at the picture box sizes, and every redraw paints into
        ' them through Graphics.FromImage, so the drawing stays until the next redraw.
        bmap_せん断時刻歴 = New Bitmap(Pic_せん断時刻歴.Size.Width, Pic_せん断時刻歴.Size.Height)
        Pic_せん断時刻歴.Image = bmap_せん断時刻歴

        bmap_せん断時刻歴軸値 = New Bitmap(Pic_せん断時刻歴軸値.Size.Width, Pic_せん断時刻歴軸値.Size.Height)
        Pic_せん断時刻歴軸値.Image = bmap_せん断時刻歴軸値

    End Sub


    Private Sub Cmb_d1501_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_d1501.SelectedIndexChanged
        Dim j As Integer
        Dim s As String
        Dim i As Integer
        s = "" 'sは、文字格納変数

        pcnt = 0
        j = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))

        ' stras_read may fill a zero end time in Txt_d1502, which raises its TextChanged handler
        ' and redraws once before control returns here.
        Call stras_read(j)
        Call stras_disp(j)

        Label1.Text = "No." + j.ToString() + " せん断応力時刻歴"

        If Opb_d1501.Checked And pcnt > 0 Then
            For i = 0 To pcnt - 1
                ' Each line holds the wave number and its peek value to three decimals, for
                ' example "2,12.345kN/m2".
                s = s + Format(i + 1, "") + "," + Format(peek(i), "##0.000") + "kN/m2" + vbCrLf
            Next
            MsgBox(s, MsgBoxStyle.Information, "波数と最大せん断応力")
        End If

    End Sub
    ''' <summary>
    ''' Loads the stress series of layer no (1-based) into dat. A number below 1, or a record with
    ''' no time steps, returns before dat is resized, so the painters keep using the previous
    ''' series.
    ''' </summary>
    Private Sub stras_read(ByVal no As Integer)
        Dim kk As Long
        Dim buf As String
        Dim fp As System.IO.StreamReader
        Dim Fname As String
        Dim i As Integer
        Dim instresu As Integer
        Dim col As Integer

        If no < 1 Then
            Return
        End If
        If twav.ws = 0 Then
            Return
        End If

        ' ReDim gives twav.ws + 1 slots (indices 0 to ws) and clears any earlier values.
        ReDim dat(twav.ws)

        If Form1.FLIP_SW = False Then
            ' 2021/04/22
            Fname = "STRAS.TXT"
            ' The file is read in order: a header of dcnt.cal_ns lines is skipped, then one row
            ' per time step follows.
            fp = My.Computer.FileSystem.OpenTextFileReader(Fname, System.Text.Encoding.GetEncoding("UTF-8"))
            Try
            For i = 0 To dcnt.cal_ns - 1
                buf = fp.ReadLine
            Next

            col = no
            ' Each time step is one line, or two when there are more than 50 layers, in which case
            ' layers above 50 are taken from the second line.
            For kk = 0 To twav.ws - 1
                buf = fp.ReadLine
                If dcnt.cal_ns > 50 Then
                    ' The second line must be consumed even for layers up to 50, or the next time
                    ' step would start on the wrong line.
                    Dim buf2 As String = fp.ReadLine
                    If no > 50 Then
                        buf = buf2
                        col = no - 51
                    End If
                End If
                ' Fields are 12 characters wide and field 0 begins the line, so layer no sits in
                ' field no: for no = 3 the value is Mid(buf, 37, 12), characters 37 to 48. On a
                ' second line, layer 52 maps to field 1, characters 13 to 24. Val gives 0 for a
                ' blank or short field.
                dat(kk) = Val(Mid(buf, (12 * col) + 1, 12))
            Next
            Finally
                ' Finally closes the reader even when a read throws.
                fp.Close()
            End Try
        Else
            '----↓Ver702 FLIP INSERT↓-------------------------
            For instresu = 0 To dsou_cnt_F - 1
                ' Uses the row of ssendan_F for the first instresu that passes this test; if none
                ' passes, the loop ends with instresu equal to dsou_cnt_F.
                If (dsou_F(0).hl - deki_F(no - 1).snd - mslv_F(instresu + 1)) > 0.0001 Then
                    Exit For ' 入力に使用する位相を保持
                End If
            Next

            For kk = 0 To twav_F.ws - 1
                dat(kk) = ssendan_F(instresu, kk)
            Next

        End If
        If Val(Txt_d1502.Text) = 0 Then
            ' A zero or blank end time is replaced by the record length rounded up: ws = 2000 and
            ' tim = 0.01 give Int(20.999) = 20, while ws = 2005 gives Int(21.049) = 21. Setting
            ' Text raises TextChanged, which reloads once more; on that nested call the box is
            ' nonzero, so it does not repeat.
            Txt_d1502.Text = Format(Int(twav.ws * twav.tim + 0.999), "")
        End If
    End Sub

    Private Sub stras_disp(ByVal no As Integer)
        Dim g As Graphics

        ' Each image is painted through its own Graphics, which is disposed as soon as that image
        ' is done; the curve is drawn first, then the axes.
        g = Graphics.FromImage(Pic_せん断時刻歴.Image)
        myPainting_せん断時刻歴(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_せん断時刻歴軸値.Image)
        myPainting_せん断時刻歴軸値(g)
        g.Dispose()

    End Sub
    ''' <summary>
    ''' Vertical position is y = 120 - (115 / m) * value * 10, so zero stress sits at y 120, and
    ''' values up to the peak stay within 115 pixels of it.
    ''' </summary>
    Private Sub myPainting_せん断時刻歴(ByVal g As System.Drawing.Graphics)
        Dim pen1 As New System.Drawing.Pen(System.Drawing.Color.Black)
        Dim font1 As New System.Drawing.Font("ＭＳ ゴシック", 9)
        Try
        Dim i As Integer
        Dim l As Double
        Dim m As Double
        Dim tll As Long
        Dim mpp As Double
        Dim m_buhin2 As Double
        Dim peekd As Double
        Dim peekt As Double
        Dim m_st As Integer
        Dim m_xsta As Double
        Dim m_xmax As Double
        Dim m_tmes As Integer
        Dim ax As Double
        Dim bx As Double
        Dim xsta As Integer
        Dim xmax As Integer
        Dim ysta As Integer
        Dim ymax As Integer

        g.Clear(Color.White)
        Pic_せん断時刻歴.Refresh()

        If dcnt.ws <= 1 Then
            Return    ''２点以上ないとグラフは書けない
        End If

        l = 0
        m = 0
        ' peekd keeps the sign of the largest absolute value, and peekt is the end time of that
        ' step, tim * (i + 1). Ties keep the earliest step because the test is strict.
        For i = 0 To twav.ws - 1
            If l < Math.Abs(dat(i)) Then
                l = Math.Abs(dat(i))
                peekd = dat(i)
                peekt = twav.tim * (i + 1)
            End If
        Next

        ' m is the peak rounded up to an even number, times 10: a peak of 37.3 gives 38, so m =
        ' 380. A peak above 5000 leaves m at 0.
        For i = 2 To 5000 Step 2
            If (i * 1.0) >= l Then
                m = i * 10
                Exit For
            End If
        Next

        tll = 0
        For i = 0 To 3600 Step 10
            If Int(twav.ws * twav.tim) <= i Then
                tll = i
                Exit For
            End If
        Next

        ' With the check box set, the plot ends at the peak time rounded up (peekt 12.34 gives
        ' 13). Otherwise it ends at the typed end time, capped at the record length rounded up.
        If Chk_d1501.Checked Then
            tll = Int(peekt + 0.999)
        Else
            tll = Val(Txt_d1502.Text)
            If Int(twav.ws * twav.tim) < tll Then
                tll = Int(twav.ws * twav.tim + 0.999)
            End If
        End If

        m_st = Int(Val(Txt_d1501.Text))
        ' tll becomes the visible span in seconds after the start time in Txt_d1501. An empty or
        ' inverted span draws nothing, and Exit Sub still runs Finally.
        tll -= m_st

        If tll <= 0 Then  'Ver612
            Exit Sub
        End If

        ' 680 pixels cover the span. With m = 380, one unit of stress is 115 / 380 * 10, about
        ' 3.03 pixels, so a 37.3 peak lands near y 7.
        mpp = 680.0 / tll
        m_buhin2 = 115.0 / m

        m_xsta = 5
        m_xmax = 120

        m_tmes = 0

        pen1.Color = System.Drawing.Color.Black

        ' i starts at the step of the start time (a start of 10 s with tim 0.01 gives 1000), while
        ' m_tmes counts segments from 0, so the first segment always begins at x 5. Each segment
        ' joins dat(i) to dat(i + 1), up to the last sample.
        For i = m_st / twav.tim To twav.ws - 2
            ax = (m_tmes) * twav.tim
            bx = (m_tmes + 1.0) * twav.tim

            xsta = m_xsta + (mpp * ax)
            xmax = m_xsta + (mpp * bx)

            ysta = m_xmax - (m_buhin2 * dat(i) * 10)
            ymax = m_xmax - (m_buhin2 * dat(i + 1) * 10)

            g.DrawLine(pen1, xsta, ysta, xmax, ymax)

            m_tmes = m_tmes + 1
        Next


        g.DrawString("最大値 " + Format(peekd, "0.000") + "kN/m2", font1, System.Drawing.Brushes.Black, 550.0, 10.0)
        g.DrawString("  時間 " + Format(peekt, "") + "sec", font1, System.Drawing.Brushes.Black, 550.0, 24.0)
        If Opb_d1501.Checked = True Then ' 2017/08/25 波形タイプ
            g.DrawString("  x0.6 " + Format(peekd * 0.6, "0.000") + "kN/m2", font1, System.Drawing.Brushes.Red, 550.0, 38.0)
            Dim markFlag As Boolean
            Dim mcnt As Integer
            markFlag = False
            mcnt = 0
            ' Counts waves only up to the peak step, since peekt / tim - 1 is the peak's index. A
            ' wave is counted when a sample first reaches 0.6 of the peak on the peak's side, and
            ' a sign change between samples clears the mark, so each half-cycle counts at most
            ' once.
            For i = 0 To (peekt / twav.tim) - 1
                If peekd >= 0 Then
                    ' == と>を間違えないように（プラス）
                    If (peekd * 0.6 <= dat(i)) And Not markFlag Then
                        markFlag = True
                        mcnt = mcnt + 1       ' 0.6τmaxの波数カウント
                    End If
                Else
                    ' == と>を間違えないように（マイナス） 2011/03/05
                    If (peekd * 0.6 >= dat(i)) And Not markFlag Then
                        markFlag = True
                        mcnt = mcnt + 1      ' 0.6τmaxの波数カウント
                    End If
                End If
                ' 0チェック対策（マイナス） 2011/03/04
                If (i < twav.ws - 1) Then
                    If dat(i) >= 0 And dat(i + 1) < 0 Then   ' 0ライン横切ったら　2017/09/21 = 抜け
                        markFlag = False
                    End If
                    ' 0チェック対策（マイナス）
                    If dat(i) < 0 And dat(i + 1) >= 0 Then   ' 0ライン横切ったら　2017/09/21 = 抜け
                        markFlag = False
                    End If
                End If

            Next
            Dim m_buhinS As String
            ' If the mark is still set at the peak step, that last wave, normally the one holding
            ' the peak, is dropped. Two or fewer remaining waves are labelled impact type, more
            ' are labelled vibration type.
            If (markFlag = True) Then
                mcnt = mcnt - 1
            End If

            If mcnt <= 2 Then
                m_buhinS = "衝撃型"
            Else
                m_buhinS = "振動型"
            End If
            ' 2017/09/21 波形タイプ
            g.DrawString("波形タイプ：" + m_buhinS, font1, System.Drawing.Brushes.Black, 10.0, 10.0)

            ' Draws a solid red line at 0.6 of the signed peak and a dotted line mirrored on the
            ' other side of zero, from x 5 to 685.
            xsta = 5
            xmax = 685
            ysta = m_xmax - (m_buhin2 * peekd * 0.6 * 10)
            ymax = ysta
            pen1.Color = Color.Red
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            g.DrawLine(pen1, xsta, ysta, xmax, ysta)
            ysta = m_xmax - (m_buhin2 * peekd * 0.6 * 10 * -1)
            pen1.DashStyle = Drawing2D.DashStyle.Dot
            g.DrawLine(pen1, xsta, ysta, xmax, ysta)
            pen1.DashStyle = Drawing2D.DashStyle.Solid
        Else
            g.DrawString(" x0.65 " + Format(peekd * 0.65, "0.000") + "kN/m2", font1, System.Drawing.Brushes.Red, 550.0, 38.0)
            ' 2014/11/10
            Dim markFlag As Boolean
            Dim mcnt As Integer
            markFlag = False
            mcnt = 0
            ' This mode scans the whole record and compares absolute values, so waves of either
            ' sign count. Each new wave gets a peek slot seeded with the sample that opened it.
            For i = 0 To twav.ws - 1
                If Math.Abs(peekd) * 0.65 <= Math.Abs(dat(i)) And Not markFlag Then
                    markFlag = True
                    mcnt += 1       ' 0.65τmaxの波数カウント
                    ' peek grows one slot at a time past its first 100 entries, and ReDim Preserve
                    ' keeps the values already stored.
                    If mcnt > peek.Length Then ReDim Preserve peek(mcnt - 1)
                    peek(mcnt - 1) = Math.Abs(dat(i))
                End If
                If (i < twav.ws - 1) Then
                    '20200924 0判定
                    If dat(i) >= 0 And dat(i + 1) < 0 Then   ' 0ライン横切ったら  2017/09/23 0判定
                        markFlag = False
                    End If
                    If dat(i) < 0 And dat(i + 1) >= 0 Then   ' 0ライン横切ったら  2017/09/23 0判定
                        markFlag = False
                    End If
                End If
                ' While a wave is marked, its slot keeps the largest absolute sample. The
                ' sign-change reset runs first, so a sample followed by a sign change is stored
                ' only if it opened the wave.
                If markFlag = True Then
                    If peek(mcnt - 1) < Math.Abs(dat(i)) Then
                        peek(mcnt - 1) = Math.Abs(dat(i))
                    End If
                End If
            Next
            g.DrawString("0.65τmaxの波数：" + mcnt.ToString(), font1, System.Drawing.Brushes.Black, 10.0, 10.0)

            xsta = 5
            xmax = 685
            ysta = m_xmax - (m_buhin2 * peekd * 0.65 * 10)
            ymax = ysta
            pen1.Color = Color.Red
            pen1.DashStyle = Drawing2D.DashStyle.Solid
            g.DrawLine(pen1, xsta, ysta, xmax, ysta)
            ysta = m_xmax - (m_buhin2 * peekd * 0.65 * 10 * -1)
            pen1.DashStyle = Drawing2D.DashStyle.Dot
            g.DrawLine(pen1, xsta, ysta, xmax, ysta)
            pen1.DashStyle = Drawing2D.DashStyle.Solid
        End If
        Pic_せん断時刻歴.Refresh()
        Finally
            pen1.Dispose()
            font1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Draws the border, the time ticks along the bottom and the stress ticks on the left, using
    ''' the same peak, span and start rules as the curve painter. Here the time origin is x 73
    ''' against x 5 in the curve bitmap, and stress zero is y 147 against y 120.
    ''' </summary>
    Private Sub myPainting_せん断時刻歴軸値(ByVal g As System.Drawing.Graphics)
        Dim pen1 As New System.Drawing.Pen(System.Drawing.Color.Black)
        Dim font1 As New System.Drawing.Font("ＭＳ ゴシック", 9)
        Try
        Dim i As Integer
        Dim l As Double
        Dim m As Double
        Dim tll As Long
        Dim peekd As Double
        Dim peekt As Double
        Dim m_st As Integer
        Dim m_ysta As Double
        Dim m_ymax As Double
        Dim xsta As Integer
        Dim xmax As Integer
        Dim ysta As Integer
        Dim ymax As Integer
        Dim jh As String

        g.Clear(Color.Gainsboro)
        g.DrawLine(pen1, 0, 0, 0 + 775, 0)
        g.DrawLine(pen1, 0 + 775, 0, 0 + 775, 0 + 309)
        g.DrawLine(pen1, 0 + 775, 0 + 309, 0, 0 + 309)
        g.DrawLine(pen1, 0, 0 + 309, 0, 0)
        Pic_せん断時刻歴軸値.Refresh()

        If dcnt.ws <= 1 Then
            Return    ''２点以上ないとグラフは書けない
        End If

        m = 0
        l = 0
        For i = 0 To twav.ws - 1
            If m < Math.Abs(dat(i)) Then
                m = Math.Abs(dat(i))
                peekd = dat(i)
                peekt = twav.tim * (i + 1)
            End If
        Next

        ' In this method, l plays the part that m plays in the curve painter and is rounded the
        ' same way.
        For i = 2 To 5000 Step 2
            If (i * 1.0) >= m Then
                l = i * 10
                Exit For
            End If
        Next

        tll = 0
        For i = 0 To 3600 Step 10
            If Int(twav.ws * twav.tim) <= i Then
                tll = i
                Exit For
            End If
        Next

        If Chk_d1501.Checked Then
            tll = Int(peekt + 0.999)
        Else
            tll = Val(Txt_d1502.Text)
            If Int(twav.ws * twav.tim) < tll Then
                tll = Int(twav.ws * twav.tim + 0.999)
            End If
        End If

        m_st = Int(Val(Txt_d1501.Text))
        tll -= m_st

        If tll <= 0 Then  'Ver612
            Exit Sub
        End If

        Dim m_xpp As Double
        Dim m_ypp As Double

        m_xpp = 680.0 / tll
        m_ypp = 115.0 / l

        m_ysta = 65
        m_ymax = 269

        Dim step1 As Integer

        step1 = 10
        ' Ticks fall every second up to a 10 s span, every 5 s up to 30 s, and every 10 s beyond
        ' that. Each label adds the start time and is padded to five characters so it is
        ' right-aligned.
        If tll <= 10 Then
            step1 = 1
        ElseIf tll <= 30 Then
            step1 = 5
        End If

        pen1.Color = Color.Black
        For i = 0 To tll Step step1
            xsta = 73 + (m_xpp * i)
            xmax = 73 + (m_xpp * i)
            ysta = m_ymax
            ymax = m_ymax + 7
            g.DrawLine(pen1, xsta, ysta, xmax, ymax)
            g.DrawString(Space(5 - Len(Format(i + m_st, "###0"))) & (i + m_st).ToString, font1, Brushes.Black, xsta - 26, ymax + 2)
        Next

        g.DrawString("(秒)", font1, Brushes.Black, 745, ymax + 14)

        ' l is ten times the stress, so these steps are 2, 10 or 25 kN/m2, and labels show i *
        ' 0.1. With l = 380 the step is 100: ticks at 0, 100, 200 and 300 read 0, 10, 20 and 30,
        ' and tick 100 sits near y 147 - 115 / 380 * 100, about 117.
        If Int(l) <= 100 Then
            step1 = 20    '                        2009.03.17

        ElseIf Int(l) <= 500 Then
            step1 = 100
        Else
            step1 = 250
        End If

        For i = 0 To Int(l) Step step1
            xsta = m_ysta
            xmax = m_ysta - 7
            ysta = 147 - m_ypp * i
            ymax = ysta
            g.DrawLine(pen1, xsta, ysta, xmax, ymax)
            jh = Space(5 - Len(Format(i * 0.1, "####0")))
            jh = jh + (i * 0.1).ToString
            g.DrawString(jh, font1, Brushes.Black, xmax - 34, ymax - 5)
        Next

        ' Mirrors the ticks below zero; the zero tick is drawn a second time.
        For i = 0 To Int(-l) Step -step1
            xsta = m_ysta
            xmax = m_ysta - 7
            ysta = 147 - m_ypp * i
            ymax = ysta
            g.DrawLine(pen1, xsta, ysta, xmax, ymax)
            jh = Space(5 - Len(Format(i * 0.1, "####0")))
            jh = jh + (i * 0.1).ToString
            g.DrawString(jh, font1, Brushes.Black, xmax - 34, ymax - 5)
        Next

        ' After the tick loops xsta holds m_ysta (65), so the unit label sits near x 30.
        g.DrawString("(kN/m2)", font1, Brushes.Black, xsta - 35, 13)

        ' Fixed axis lines: a vertical one at x 65, and a horizontal one at y 269 from 73 to 753,
        ' matching the tick origins above.
        g.DrawLine(pen1, 65, 32, 65, 262)
        g.DrawLine(pen1, 73, 269, 753, 269)

        Pic_せん断時刻歴軸値.Refresh()
        Finally
            pen1.Dispose()
            font1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Changing the start time reloads and redraws the selected layer; nothing happens until a
    ''' layer is selected.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles Txt_d1501.TextChanged
        Dim j As Integer
        If Cmb_d1501.Items.Count = 0 Then Exit Sub
        If Cmb_d1501.SelectedIndex < 0 Then Exit Sub
        j = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        Call stras_read(j)
        Call stras_disp(j)

        Label1.Text = "No." + j.ToString() + " せん断応力時刻歴"
    End Sub

    ''' <summary>
    ''' Does the same for the end time; it also runs when stras_read fills in a zero end time.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles Txt_d1502.TextChanged
        Dim j As Integer
        If Cmb_d1501.Items.Count = 0 Then Exit Sub
        If Cmb_d1501.SelectedIndex < 0 Then Exit Sub
        j = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        Call stras_read(j)
        Call stras_disp(j)

        Label1.Text = "No." + j.ToString() + " せん断応力時刻歴"
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_d1501.CheckedChanged
        Dim j As Integer
        If Cmb_d1501.Items.Count = 0 Then Exit Sub
        If Cmb_d1501.SelectedIndex < 0 Then Exit Sub
        j = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        Call stras_read(j)
        Call stras_disp(j)

        ' When the plot ends at the peak the typed end time is ignored, so its box is disabled.
        If Chk_d1501.Checked Then
            Txt_d1502.Enabled = False
        Else
            Txt_d1502.Enabled = True
        End If
    End Sub

    Private Sub Opb_d1501_CheckedChanged(sender As Object, e As EventArgs) Handles Opb_d1501.CheckedChanged
        Dim j As Integer
        Dim i As Integer
        Dim s As String
        s = ""
        ' pcnt is cleared before the guards, so it is reset even when no layer is selected; the
        ' rest matches the combo handler.
        pcnt = 0
        If Cmb_d1501.Items.Count = 0 Then Exit Sub
        If Cmb_d1501.SelectedIndex < 0 Then Exit Sub
        j = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        Call stras_read(j)
        Call stras_disp(j)

        Label1.Text = "No." + j.ToString() + " せん断応力時刻歴"

        If Opb_d1501.Checked And pcnt > 0 Then
            For i = 0 To pcnt - 1
                s = s + Format(i + 1, "") + "," + Format(peek(i), "##0.000") + "kN/m2" + vbCrLf
            Next
            MsgBox(s, MsgBoxStyle.Information, "波数と最大せん断応力")
        End If

    End Sub

End Class
