' Shows calculated results held in shared arrays, one entry per row, as a read-only grid and five
' charts drawn into bitmaps. Dialog1_Load lays out and fills the grid, gives each PictureBox its
' own bitmap, restores CheckBox1 from the registry, and then calls kekka_disp. For each chart,
' kekka_disp opens a Graphics on the bitmap and calls one myPainting_ method for the chart body
' and one for its label box. Four charts plot a value against soeplv on a vertical scale built
' from dsou(0).hl and dsou(dcnt.ds - 1).hl, and the fifth is a fixed log-log plot of trans1
' against trans2. Closing the dialog saves CheckBox1, and Btn_Trans copies the TRANS file from
' DYN_PATH to a file the user picks.
Imports System.Math
Public Class Dialog1
    ''' <summary>
    ''' Each chart bitmap is sized to its PictureBox in Load and assigned as that box's Image, so
    ''' Graphics.FromImage(Pic_*.Image) in kekka_disp draws into these objects.
    ''' </summary>
    Dim bmap_絶対加速度 As Bitmap
    Dim bmap_相対変位 As Bitmap
    Dim bmap_せん断応力 As Bitmap
    Dim bmap_せん断ひずみ As Bitmap

    ''' <summary>
    ''' Separate bitmaps for the label boxes, drawn by the matching 軸値 methods so the labels sit
    ''' outside the framed plot area.
    ''' </summary>
    Dim bmap_絶対加速度軸値 As Bitmap
    Dim bmap_相対変位軸値 As Bitmap
    Dim bmap_せん断応力軸値 As Bitmap
    Dim bmap_せん断ひずみ軸値 As Bitmap

    ''' <summary>
    ''' Bitmaps for the log-log trans1/trans2 chart and its label box.
    ''' </summary>
    Dim bmap_伝達関数 As Bitmap
    Dim bmap_伝達関数軸値 As Bitmap


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lays out the grid first, then fills it from the shared arrays, then creates every bitmap.
    ''' kekka_disp runs last because it draws through each PictureBox's Image, which is set only in
    ''' the bitmap step.
    ''' </summary>
    Private Sub Dialog1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        '-------------------------------------
        '   表示関連
        '-------------------------------------
        AeC_GRID1.BorderStyle = BorderStyle.None
        AeC_GRID1.AEC_LineMenuFlag = True
        AeC_GRID1.Set_GridofRowCount_TxtAll(9)
        AeC_GRID1.Columns(0).HeaderText = "解析標高(m)"
        AeC_GRID1.Columns(1).HeaderText = "絶対加速度(gal)"
        AeC_GRID1.Columns(2).HeaderText = "最大変位(cm)"
        AeC_GRID1.Columns(3).HeaderText = "相対変位(cm)"
        AeC_GRID1.Columns(4).HeaderText = "せん断応力(kN/m2)"
        AeC_GRID1.Columns(5).HeaderText = "最大ひずみ(%)"
        AeC_GRID1.Columns(6).HeaderText = "せん断剛性(収束値)"
        AeC_GRID1.Columns(7).HeaderText = "減衰定数(%)"
        AeC_GRID1.Columns(8).HeaderText = "収束誤差(%)"

        AeC_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '   表の見出し高さ変更不可
        AeC_GRID1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        AeC_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '   列見出し文字中央配置
        AeC_GRID1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID1.ColumnHeadersHeight = 60
        For i = 0 To AeC_GRID1.ColumnCount - 1
            AeC_GRID1.Columns(i).Width = 90
        Next
        ' The grid always has 100 rows of height 20, whatever the data size. Only rows 0 to
        ' dsou_cnt - 1 are filled below, so dsou_cnt must not exceed 100.
        AeC_GRID1.RowCount = 100
        For i = 0 To AeC_GRID1.RowCount - 1
            AeC_GRID1.Rows(i).Height = 20
        Next
        AeC_GRID1.RowHeadersWidth = 50
        '   罫線なし
        AeC_GRID1.BorderStyle = BorderStyle.None
        ' Sizes the grid to the row header plus nine 90-pixel columns plus 18 pixels: 50 + 9 × 90
        ' + 18 = 878.
        AeC_GRID1.Width = AeC_GRID1.RowHeadersWidth + AeC_GRID1.ColumnCount * 90 + 18

        '入力モード
        AeC_GRID1.Set_KetaMoji(0, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(1, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(2, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(3, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(4, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(5, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(6, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(7, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(8, "#0.000", True)

        '-------------------------------------
        '   データセット
        '-------------------------------------
        '   行番号表示
        AeC_GRID1.AEC_LineNoFlag = True
        '   Enter処理
        AeC_GRID1.AEC_EnterFlg = True
        '   初期選択位置
        Try
            ' Setting cell (0,0) fixes the current position, and the next two lines clear the
            ' visible highlight. Any exception here is swallowed so that loading continues.
            AeC_GRID1.CurrentCell = AeC_GRID1.Item(0, 0)
            AeC_GRID1.CurrentCell.Selected = False
            AeC_GRID1.CurrentRow.Selected = False
        Catch ex As Exception
        End Try

        ' Fills one row per entry, with a 1-based row header. Values are formatted to three
        ' decimals, except stiffness, which uses "0" and shows a whole number.
        For i = 0 To dsou_cnt - 1
            AeC_GRID1.Rows(i).HeaderCell.Value = CStr(i + 1)
            AeC_GRID1.Rows(i).Cells(0).Value = Format(soeplv(i), "##0.000")
            AeC_GRID1.Rows(i).Cells(1).Value = Format(ksokudo(i), "##0.000")

            AeC_GRID1.Rows(i).Cells(2).Value = Format(zheni(i), "##0.000")
            AeC_GRID1.Rows(i).Cells(3).Value = Format(sheni(i), "##0.000")
            ' The last row has no stress, stiffness or damping, so those cells show "-". When
            ' dinf.keisan = 1, stiffness and damping show "-" on every row.
            If i = dsou_cnt - 1 Then
                AeC_GRID1.Rows(i).Cells(4).Value = "-"
                AeC_GRID1.Rows(i).Cells(6).Value = "-"
                AeC_GRID1.Rows(i).Cells(7).Value = "-"
            Else
                AeC_GRID1.Rows(i).Cells(4).Value = Format(sendan(i), "##0.000")
                If dinf.keisan = 1 Then
                    AeC_GRID1.Rows(i).Cells(6).Value = "-"
                    AeC_GRID1.Rows(i).Cells(7).Value = "-"
                Else
                    AeC_GRID1.Rows(i).Cells(6).Value = Format(gousei1(i), "0")
                    ' gensui is multiplied by 100 before display, so 0.052 shows as 5.200.
                    AeC_GRID1.Rows(i).Cells(7).Value = Format(gensui(i) * 100#, "##0.000")
                End If
            End If
        Next

        ' The second pass fills the strain and convergence columns and colours them. The colour
        ' tests run on every row, including the last one, whose text is "-".
        For i = 0 To dsou_cnt - 1
            If i = dsou_cnt - 1 Then
                AeC_GRID1.Rows(i).Cells(5).Value = "-"
                AeC_GRID1.Rows(i).Cells(8).Value = "-"
            Else
                AeC_GRID1.Rows(i).Cells(5).Value = Format(hizumi(i), "##0.000")
                AeC_GRID1.Rows(i).Cells(8).Value = Format(syusoku(i), "##0.000")
            End If
            ' Strain above 0.999999 turns its cell pink. The strain chart turns a marker red only
            ' at 1.0001 or more, so a value such as 1.00005 gets a pink cell but a blue marker.
            If hizumi(i) > 0.999999 Then
                AeC_GRID1.Rows(i).Cells(5).Style.BackColor = Color.LightPink
            End If
            If syusoku(i) > 5.0 Then
                AeC_GRID1.Rows(i).Cells(8).Style.BackColor = Color.LightPink
            End If
        Next
        ' The grid's AEC_RowCount comes from dcnt.ds, while the fill loops use dsou_cnt. The depth
        ' scale in the chart methods also reads dcnt.ds.
        AeC_GRID1.AEC_RowCount = dcnt.ds
        '読み込み専用
        AeC_GRID1.ReadOnly = True
        AeC_GRID1.EndEdit()

        ' Each bitmap takes its PictureBox's size at load time, and later drawing uses that fixed
        ' pixel size.
        bmap_絶対加速度 = New Bitmap(Pic_絶対加速度.Size.Width, Pic_絶対加速度.Size.Height)
        Pic_絶対加速度.Image = bmap_絶対加速度
        bmap_相対変位 = New Bitmap(Pic_相対変位.Size.Width, Pic_相対変位.Size.Height)
        Pic_相対変位.Image = bmap_相対変位
        bmap_せん断応力 = New Bitmap(Pic_せん断応力.Size.Width, Pic_せん断応力.Size.Height)
        Pic_せん断応力.Image = bmap_せん断応力
        bmap_せん断ひずみ = New Bitmap(Pic_せん断ひずみ.Size.Width, Pic_せん断ひずみ.Size.Height)
        Pic_せん断ひずみ.Image = bmap_せん断ひずみ

        bmap_伝達関数 = New Bitmap(Pic_伝達関数.Size.Width, Pic_伝達関数.Size.Height)
        Pic_伝達関数.Image = bmap_伝達関数

        bmap_絶対加速度軸値 = New Bitmap(Pic_絶対加速度軸値.Size.Width, Pic_絶対加速度軸値.Size.Height)
        Pic_絶対加速度軸値.Image = bmap_絶対加速度軸値
        bmap_相対変位軸値 = New Bitmap(Pic_相対変位軸値.Size.Width, Pic_相対変位軸値.Size.Height)
        Pic_相対変位軸値.Image = bmap_相対変位軸値
        bmap_せん断応力軸値 = New Bitmap(Pic_せん断応力軸値.Size.Width, Pic_せん断応力軸値.Size.Height)
        Pic_せん断応力軸値.Image = bmap_せん断応力軸値
        bmap_せん断ひずみ軸値 = New Bitmap(Pic_せん断ひずみ軸値.Size.Width, Pic_せん断ひずみ軸値.Size.Height)
        Pic_せん断ひずみ軸値.Image = bmap_せん断ひずみ軸値

        bmap_伝達関数軸値 = New Bitmap(Pic_伝達関数軸値.Size.Width, Pic_伝達関数軸値.Size.Height)
        Pic_伝達関数軸値.Image = bmap_伝達関数軸値

        ' A stored Hz_PdfFlag of 0, or the default 0 when the value is missing, leaves CheckBox1
        ' unchecked. Any other number checks it.
        If CInt(GetSetting("Wdyn_xx3", "Settings", "Hz_PdfFlag", 0)) = 0 Then
            CheckBox1.Checked = False
        Else
            CheckBox1.Checked = True
        End If

        ' Draws every chart once. No other member of this class redraws them.
        Call kekka_disp()

    End Sub

    ''' <summary>
    ''' Paints the body and then the label box for each of the five charts. Each Graphics is
    ''' disposed before the next one is opened on another bitmap. Body methods clear to white, and
    ''' the four depth label methods draw onto the bitmap as created in Load.
    ''' </summary>
    Private Sub kekka_disp()
        Dim g As Graphics
        g = Graphics.FromImage(Pic_絶対加速度.Image)
        Call myPainting_絶対加速度(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_絶対加速度軸値.Image)
        Call myPainting_絶対加速度軸値(g)
        g.Dispose()

        g = Graphics.FromImage(Pic_相対変位.Image)
        Call myPainting_相対変位(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_相対変位軸値.Image)
        Call myPainting_相対変位軸値(g)
        g.Dispose()

        g = Graphics.FromImage(Pic_せん断応力.Image)
        Call myPainting_せん断応力(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_せん断応力軸値.Image)
        Call myPainting_せん断応力軸値(g)
        g.Dispose()

        g = Graphics.FromImage(Pic_せん断ひずみ.Image)
        Call myPainting_せん断ひずみ(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_せん断ひずみ軸値.Image)
        Call myPainting_せん断ひずみ軸値(g)
        g.Dispose()

        g = Graphics.FromImage(Pic_伝達関数.Image)
        Call myPainting_伝達関数(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_伝達関数軸値.Image)
        Call myPainting_伝達関数軸値(g)

        g.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a log-log chart 380 × 378 pixels, with both axes running from 0.1 to 10. Two decades
    ''' per axis give 190 pixels per decade across and 189 down.
    ''' </summary>
    Private Sub myPainting_伝達関数(ByVal g As Graphics)
        g.Clear(Color.White)
        Pic_伝達関数.Refresh()

        Dim xx As Integer
        Dim y As Double                '現在の値
        Dim x1 As Double

        Dim graph_x As Double = 380
        Dim graph_y As Double = 378
        Dim plot_x0 As Integer, plot_y0 As Integer, plot_x1 As Integer, plot_y1 As Integer
        Dim kokan_x As Double, kokan_y As Double
        Dim min_x As Double = 0.1
        Dim max_x As Double = 10
        Dim min_y As Double = 0.1
        Dim max_y As Double = 10

        '  表最大最小
        If min_x >= max_x Then max_x = 10
        If min_y >= max_y Then max_y = 10


        Dim myPen As Pen
        Dim jj As Integer
        myPen = New Pen(Color.LightGray)


        '  届尺換算
        kokan_x = graph_x / (Math.Log10(max_x) - Math.Log10(min_x))
        '  罫線
        For xx = -6 To 4
            y = 10 ^ xx
            If y >= min_x Then
                If y <= max_x Then
                    x1 = y
                    plot_y1 = CInt(graph_y)
                    For jj = 1 To 9
                        x1 = x1 + y
                        plot_x1 = CInt(graph_x - (Math.Log10(max_x) - Math.Log10(x1)) * kokan_x)
                        g.DrawLine(myPen, plot_x1, 0, plot_x1, plot_y1)
                    Next jj
                End If
            End If
        Next xx

        ' kokan_y = 378 / 2 = 189 pixels per decade.
        kokan_y = graph_y / (Math.Log10(max_y) - Math.Log10(min_y))

        '  罫線
        For xx = -6 To 4
            y = 10 ^ xx
            If y >= min_y Then
                If y <= max_y Then
                    plot_x1 = CInt(graph_x)
                    x1 = y
                    For jj = 1 To 9
                        x1 = x1 + y
                        ' y is measured down from the top: a value v maps to (1 − log10 v) × 189,
                        ' so 10 sits at 0, 1 at 189 and 0.1 at 378.
                        plot_y1 = CInt((Math.Log10(max_y) - Math.Log10(x1)) * kokan_y)
                        g.DrawLine(myPen, 0, plot_y1, plot_x1, plot_y1)
                    Next jj
                End If
            End If
        Next xx


        ' The frame is drawn over the gridlines at the edges 0..379 by 0..377.
        myPen.Color = Color.Black
        g.DrawLine(myPen, 0, 0, 0, 377)
        g.DrawLine(myPen, 0, 0, 379, 0)
        g.DrawLine(myPen, 0, 377, 379, 377)
        g.DrawLine(myPen, 379, 0, 379, 377)

        Pic_伝達関数.Refresh()

        myPen.Color = Color.Blue '　折れ線

        ' Stops when the first trans1 value is below 1e-8, so Log10 never gets a zero start value.
        ' The grid and frame are still shown.
        If trans1(0) < (0.00000001) Then
            Exit Sub
        End If

        plot_x0 = CInt(graph_x - (Math.Log10(max_x) - Math.Log10(trans1(0))) * kokan_x)
        plot_y0 = CInt((Math.Log10(max_y) - Math.Log10(trans2(0))) * kokan_y)

        ' Joins points 0 through trans1.Length − 2 in order, each segment starting where the
        ' previous one ended, so the last element is not drawn. trans2 needs at least
        ' trans1.Length − 1 entries.
        For xx = 1 To trans1.Length - 2
            plot_x1 = CInt(graph_x - (Math.Log10(max_x) - Math.Log10(trans1(xx))) * kokan_x)
            plot_y1 = CInt((Math.Log10(max_y) - Math.Log10(trans2(xx))) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
            plot_x0 = plot_x1
            plot_y0 = plot_y1
        Next
        Pic_伝達関数.Refresh()

    End Sub

    ''' <summary>
    ''' Labels the log-log chart at 0.1, 1 and 10 on both axes, on a separate bitmap cleared to the
    ''' control colour. It repeats the body's range and scale arithmetic so that the labels line up
    ''' with its gridlines.
    ''' </summary>
    Private Sub myPainting_伝達関数軸値(ByVal g As Graphics)
        g.Clear(SystemColors.Control)
        Pic_伝達関数軸値.Refresh()

        Dim xx As Integer
        Dim y As Double
        Dim x As Double
        Dim scale_x As Double, scale_y As Double
        Dim graph_x As Double = 380
        Dim graph_y As Double = 378

        Dim min_x As Double = 0.1
        Dim max_x As Double = 10
        Dim min_y As Double = 0.1
        Dim max_y As Double = 10

        If min_x >= max_x Then max_x = 10
        If min_y >= max_y Then max_y = 10

        Dim myPen As New Pen(Color.Black)
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim plot_x As Integer, plot_y As Integer
        Dim haku As Integer

        scale_x = graph_x / (Math.Log10(max_x) - Math.Log10(min_x))
        For xx = -6 To 4
            y = 10 ^ xx
            If y >= min_x Then
                If y <= max_x Then
                    x = y
                    plot_y = CInt(graph_y)
                    plot_x = CInt(graph_x - (Math.Log10(max_x) - Math.Log10(x)) * scale_x)
                    Dim haku_name As String = x.ToString
                    ' Shifts a label left by about 3.6 pixels per character beyond the first:
                    ' "0.1" gives CInt(2 × 9 × 0.4) = 7.
                    haku = CInt((Len(haku_name) - 1) * 9 * 0.4)
                    g.DrawString(x.ToString, myFont, Brushes.Black, plot_x + 57 - haku, plot_y + 17)
                End If
            End If
        Next xx

        scale_y = graph_y / (Math.Log10(max_y) - Math.Log10(min_y))
        For xx = -6 To 4
            y = 10 ^ xx
            If y >= min_y Then
                If y <= max_y Then
                    plot_x = CInt(graph_x)
                    x = y
                    plot_y = CInt((Math.Log10(max_y) - Math.Log10(x)) * scale_y)
                    ' Pads labels to six characters with leading spaces so they right-align in the
                    ' monospaced font: "10" gets four spaces.
                    Dim haku_name As String = Space(6 - Len(x.ToString)) & x.ToString
                    g.DrawString(haku_name, myFont, Brushes.Black, 18, plot_y + 4)
                End If
            End If
        Next xx

        g.DrawString("振動数（Hz）", myFont, Brushes.Black, 230, 410)

        Pic_伝達関数軸値.Refresh()

    End Sub

    ''' <summary>
    ''' Draws the depth labels and ksokudo value labels for myPainting_絶対加速度. It repeats that
    ''' method's iTop, iBottom, rounding and step rules, so any change must be made in both.
    ''' </summary>
    Private Sub myPainting_絶対加速度軸値(ByVal g As Graphics)
        '   罫線の色を選択
        Dim myPen As New Pen(Color.Black)
        Dim graph_x As Double = 138
        Dim graph_y As Double = 420
        Dim kokan_x As Double, kokan_y As Double
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim plot_x As Integer, plot_y As Integer
        Dim iTop As Integer, iBottom As Integer
        Dim sheni_top As Double, sheni_bottom As Double
        Dim jj As Integer, dd As Integer
        Dim plot_x0 As Integer, plot_x1 As Integer, plot_y0 As Integer, plot_y1 As Integer
        Dim hh_mei As String = ""

        If dcnt.ds <= 0 Then Exit Sub
        ' Any runtime error jumps to Line_834, and the remaining labels are skipped.
        On Error GoTo Line_834
        ' Rounds dsou(0).hl up to a multiple of 5. For 12.3: Int((24.6 + 9.999) × 0.1) = 3, then 3
        ' × 10 × 0.5 = 15. An exact 10 stays 10.
        iTop = CInt(Int((dsou(0).hl * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        ' Rounds the magnitude of the last row's hl up to a multiple of 5. It is then negated when
        ' hl ≤ 0 (−20.4 → −25) or moved 5 lower when hl is positive (3.2 → 5 → 0).
        iBottom = CInt(Int((Abs(dsou(dcnt.ds - 1).hl) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        If dsou(dcnt.ds - 1).hl <= 0 Then
            iBottom = CInt(iBottom * (-1.0#))
        Else
            iBottom = iBottom - 5
        End If
        ' Keeps iTop − iBottom nonzero so the kokan_y division has a span.
        If iTop = iBottom Then iBottom = iBottom - 5

        sheni_top = 0
        sheni_bottom = 0

        For jj = 0 To dsou_cnt - 1
            If sheni_top < ksokudo(jj) Then sheni_top = ksokudo(jj)
        Next jj
        ' Rounds the largest ksokudo up to the next multiple of 100 strictly above it: 345 → 400,
        ' 300 → 400, 0 → 100. The x span is therefore never zero.
        sheni_top = Int((sheni_top + 100.0#) * 0.01) * 100.0#

        kokan_x = graph_x / (sheni_top - sheni_bottom)
        kokan_y = graph_y / (iTop - iBottom)

        ' Writes one depth label every 5 from iTop down to iBottom, both ends included, at y =
        ' (iTop − jj) × kokan_y. Each label is padded to five characters.
        For jj = iTop To iBottom Step -5
            plot_x0 = CInt(sheni_bottom * kokan_x)
            plot_x1 = CInt(sheni_top * kokan_x)
            plot_y0 = CInt((iTop - jj) * kokan_y)
            plot_y1 = CInt((iTop - jj) * kokan_y)
            hh_mei = Space(5 - Len(jj.ToString)) & jj.ToString
            g.DrawString(hh_mei, myFont, Brushes.Black, plot_x0 + 10, plot_y0 + 18)
        Next jj
        '   罫線出力２
        If sheni_top <= (100.0#) Then
            dd = 25
        ElseIf sheni_top <= (200.0#) Then
            dd = 50
        ElseIf sheni_top <= (400.0#) Then
            dd = 100
        ElseIf sheni_top <= (500.0#) Then
            dd = 125
        ElseIf sheni_top <= (600.0#) Then
            dd = 200
        ElseIf sheni_top <= (700.0#) Then
            dd = 175
        ElseIf sheni_top <= (800.0#) Then
            dd = 200
        Else
            dd = CInt(sheni_top * 0.5)
        End If
        ' Value labels run from 0 to the top inclusive, placed at jj × kokan_x plus a 23-pixel
        ' offset.
        For jj = CInt(sheni_bottom) To CInt(sheni_top) Step dd
            plot_x0 = CInt(jj * kokan_x)
            plot_x1 = CInt(jj * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            plot_y1 = CInt((iTop - iBottom) * kokan_y)
            hh_mei = Space(5 - Len(jj.ToString)) & jj.ToString
            g.DrawString(hh_mei, myFont, Brushes.Black, plot_x0 + 23, plot_y0 + 5)
        Next jj

        Pic_絶対加速度軸値.Refresh()

Line_834:
    End Sub

    ''' <summary>
    ''' Mirrors myPainting_相対変位: the depth labels are the same as for the ksokudo chart, and the
    ''' value labels use sheni's rounding and step table.
    ''' </summary>
    Private Sub myPainting_相対変位軸値(ByVal g As Graphics)

        Dim myPen As New Pen(Color.Black)

        Dim graph_x As Double = 138
        Dim graph_y As Double = 420
        Dim kokan_x As Double, kokan_y As Double
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim plot_x As Integer, plot_y As Integer
        Dim iTop As Integer, iBottom As Integer
        Dim sheni_top As Double, sheni_bottom As Double
        Dim jj As Integer, dd As Integer
        Dim plot_x0 As Integer, plot_x1 As Integer, plot_y0 As Integer, plot_y1 As Integer
        Dim hh_mei As String = ""

        If dcnt.ds <= 0 Then Exit Sub
        On Error GoTo Line_834
        iTop = CInt(Int((dsou(0).hl * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        iBottom = CInt(Int((Abs(dsou(dcnt.ds - 1).hl) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        If dsou(dcnt.ds - 1).hl <= 0 Then
            iBottom = CInt(iBottom * (-1.0#))
        Else
            iBottom = iBottom - 5
        End If
        If iTop = iBottom Then iBottom = iBottom - 5

        sheni_top = 0
        sheni_bottom = 0

        For jj = 0 To dsou_cnt - 1
            If sheni_top < sheni(jj) Then sheni_top = sheni(jj)
        Next jj
        ' Rounds the largest sheni up to the next multiple of 5 strictly above it: 7.3 gives
        ' Int(24.6 × 0.1) = 2, so 10. A value of 5 also gives 10.
        sheni_top = Int((sheni_top * 2.0# + 10.0) * 0.1) * 10.0# * 0.5

        kokan_x = graph_x / (sheni_top - sheni_bottom)
        kokan_y = graph_y / (iTop - iBottom)

        For jj = iTop To iBottom Step -5
            plot_x0 = CInt(sheni_bottom * kokan_x)
            plot_x1 = CInt(sheni_top * kokan_x)
            plot_y0 = CInt((iTop - jj) * kokan_y)
            plot_y1 = CInt((iTop - jj) * kokan_y)
            hh_mei = Space(5 - Len(jj.ToString)) & jj.ToString
            g.DrawString(hh_mei, myFont, Brushes.Black, plot_x0 + 10, plot_y0 + 18)
        Next jj
        '   罫線出力２
        If sheni_top <= (5.0#) Then
            dd = 1
        ElseIf sheni_top <= (10.0#) Then
            dd = 2
        ElseIf sheni_top <= (20.0#) Then
            dd = 5
        ElseIf sheni_top <= (40.0#) Then
            dd = 10
        Else
            dd = CInt(sheni_top * 0.5)
        End If
        For jj = CInt(sheni_bottom) To CInt(sheni_top) Step dd
            plot_x0 = CInt(jj * kokan_x)
            plot_x1 = CInt(jj * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            plot_y1 = CInt((iTop - iBottom) * kokan_y)
            hh_mei = Space(5 - Len(jj.ToString)) & jj.ToString
            g.DrawString(hh_mei, myFont, Brushes.Black, plot_x0 + 23, plot_y0 + 5)
        Next jj

        Pic_相対変位軸値.Refresh()

Line_834:
    End Sub

    ''' <summary>
    ''' Mirrors myPainting_せん断応力. The maximum is taken over rows 0 to dsou_cnt − 2, which skips the
    ''' last row that the grid shows as "-".
    ''' </summary>
    Private Sub myPainting_せん断応力軸値(ByVal g As Graphics)
        Dim myPen As New Pen(Color.Black)
        Dim graph_x As Double = 138
        Dim graph_y As Double = 420
        Dim kokan_x As Double, kokan_y As Double
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim plot_x As Integer, plot_y As Integer
        Dim iTop As Integer, iBottom As Integer
        Dim sheni_top As Double, sheni_bottom As Double
        Dim jj As Integer, dd As Integer
        Dim plot_x0 As Integer, plot_x1 As Integer, plot_y0 As Integer, plot_y1 As Integer
        Dim hh_mei As String = ""

        If dcnt.ds <= 0 Then Exit Sub
        On Error GoTo Line_834
        iTop = CInt(Int((dsou(0).hl * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        iBottom = CInt(Int((Abs(dsou(dcnt.ds - 1).hl) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        If dsou(dcnt.ds - 1).hl <= 0 Then
            iBottom = CInt(iBottom * (-1.0#))
        Else
            iBottom = iBottom - 5
        End If
        If iTop = iBottom Then iBottom = iBottom - 5

        sheni_top = 0
        sheni_bottom = 0

        For jj = 0 To dsou_cnt - 2
            If sheni_top < sendan(jj) Then sheni_top = sendan(jj)
        Next jj
        ' Rounds up to the next multiple of 10 strictly above: 37 → 40, 40 → 50.
        sheni_top = Int((sheni_top + 10.0#) * 0.1) * 10.0#

        kokan_x = graph_x / (sheni_top - sheni_bottom)
        kokan_y = graph_y / (iTop - iBottom)

        For jj = iTop To iBottom Step -5
            plot_x0 = CInt(sheni_bottom * kokan_x)
            plot_x1 = CInt(sheni_top * kokan_x)
            plot_y0 = CInt((iTop - jj) * kokan_y)
            plot_y1 = CInt((iTop - jj) * kokan_y)
            hh_mei = Space(5 - Len(jj.ToString)) & jj.ToString
            g.DrawString(hh_mei, myFont, Brushes.Black, plot_x0 + 10, plot_y0 + 18)
        Next jj
        '   罫線出力２
        If sheni_top <= (20.0#) Then
            dd = 5
        ElseIf sheni_top <= (40.0#) Then
            dd = 10
        ElseIf sheni_top <= (50.0#) Then
            dd = 10
        ElseIf sheni_top <= (60.0#) Then
            dd = 20
        ElseIf sheni_top <= (70.0#) Then
            dd = 35
        ElseIf sheni_top <= (80.0#) Then
            dd = 20
        Else
            dd = CInt(sheni_top * 0.5)
        End If
        For jj = CInt(sheni_bottom) To CInt(sheni_top) Step dd
            plot_x0 = CInt(jj * kokan_x)
            plot_x1 = CInt(jj * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            plot_y1 = CInt((iTop - iBottom) * kokan_y)
            hh_mei = Space(5 - Len(jj.ToString)) & jj.ToString
            g.DrawString(hh_mei, myFont, Brushes.Black, plot_x0 + 23, plot_y0 + 5)
        Next jj

        Pic_せん断応力軸値.Refresh()

Line_834:
    End Sub

    ''' <summary>
    ''' Labels the strain chart, whose x range is fixed at 0 to 4 and does not depend on the data.
    ''' The depth labels follow the same rule as in the other charts.
    ''' </summary>
    Private Sub myPainting_せん断ひずみ軸値(ByVal g As Graphics)

        Dim myPen As New Pen(Color.Black)

        Dim graph_x As Double = 138
        Dim graph_y As Double = 420
        Dim kokan_x As Double, kokan_y As Double
        Dim myFont As New Font("ＭＳ ゴシック", 9)
        Dim plot_x As Integer, plot_y As Integer
        Dim iTop As Integer, iBottom As Integer
        Dim sheni_top As Double, sheni_bottom As Double
        Dim jj As Integer
        Dim plot_x0 As Integer, plot_x1 As Integer, plot_y0 As Integer, plot_y1 As Integer
        Dim hh_mei As String = ""

        If dcnt.ds <= 0 Then Exit Sub
        On Error GoTo Line_834
        iTop = CInt(Int((dsou(0).hl * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        iBottom = CInt(Int((Abs(dsou(dcnt.ds - 1).hl) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        If dsou(dcnt.ds - 1).hl <= 0 Then
            iBottom = CInt(iBottom * (-1.0#))
        Else
            iBottom = iBottom - 5
        End If
        If iTop = iBottom Then iBottom = iBottom - 5

        sheni_top = 4
        sheni_bottom = 0

        kokan_x = graph_x / (sheni_top - sheni_bottom)
        kokan_y = graph_y / (iTop - iBottom)

        For jj = iTop To iBottom Step -5
            plot_x0 = CInt(sheni_bottom * kokan_x)
            plot_x1 = CInt(sheni_top * kokan_x)
            plot_y0 = CInt((iTop - jj) * kokan_y)
            plot_y1 = CInt((iTop - jj) * kokan_y)
            hh_mei = Space(5 - Len(jj.ToString)) & jj.ToString
            g.DrawString(hh_mei, myFont, Brushes.Black, plot_x0 + 10, plot_y0 + 18)
        Next jj

        ' Places each label at Marume.Log10 of its value times 1000, the same transform the strain
        ' chart applies to hizumi, so a label lines up with a plotted strain of equal value.
        For jj = 1 To 4
            If jj = 0 Then
                hh_mei = ""
            ElseIf jj = 1 Then
                hh_mei = "0.01"
            ElseIf jj = 2 Then
                hh_mei = "0.1"
            ElseIf jj = 3 Then
                hh_mei = "1"
            Else
                hh_mei = "10"
            End If

            plot_x0 = CInt(Marume.Log10(Val(hh_mei) * 1000) * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            ' Pads to five characters so the labels right-align.
            hh_mei = Space(5 - Len(hh_mei)) & hh_mei
            g.DrawString(hh_mei, myFont, Brushes.Black, plot_x0 + 23, plot_y0 + 5)
        Next jj

        Pic_せん断ひずみ軸値.Refresh()

Line_834:
    End Sub

    ''' <summary>
    ''' Clears the bitmap, frames a 138 × 420 area and draws gridlines. It then joins the points
    ''' (ksokudo(i), soeplv(i)) with black segments and marks each point with a blue dot.
    ''' </summary>
    Private Sub myPainting_絶対加速度(ByVal g As Graphics)
        Dim i As Integer
        Dim myPen As Pen
        Dim myBrush As System.Drawing.SolidBrush
        Dim kurenso_kasokudo_top As Double, kurenso_kasokudo_bottom As Double
        Dim graph_x As Double = 138
        Dim graph_y As Double = 420
        Dim kokan_x As Double, kokan_y As Double
        Dim iTop As Integer, iBottom As Integer
        Dim sheni_top As Double, sheni_bottom As Double
        Dim plot_x0 As Integer, plot_x1 As Integer, plot_y0 As Integer, plot_y1 As Integer
        Dim D As Integer

        myPen = New Pen(Color.LightGray)
        g.Clear(Color.White)
        '   値域
        kurenso_kasokudo_top = graph_x
        kurenso_kasokudo_bottom = graph_y
        '   罫線出力１
        myPen.Color = Color.Black
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        myPen.Color = Color.LightGray

        ' With no rows, only the frame remains.
        If dcnt.ds <= 0 Then Exit Sub
        iTop = CInt(Int((dsou(0).hl * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        iBottom = CInt(Int((Abs(dsou(dcnt.ds - 1).hl) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        If dsou(dcnt.ds - 1).hl <= 0 Then
            iBottom = CInt(iBottom * (-1.0#))
        Else
            iBottom = iBottom - 5
        End If
        If iTop = iBottom Then iBottom = iBottom - 5

        sheni_top = 0
        sheni_bottom = 0

        For i = 0 To dsou_cnt - 1
            If sheni_top < ksokudo(i) Then sheni_top = ksokudo(i)
        Next i
        sheni_top = Int((sheni_top + 100.0#) * 0.01) * 100.0#
        kokan_x = kurenso_kasokudo_top / (sheni_top - sheni_bottom)
        kokan_y = kurenso_kasokudo_bottom / (iTop - iBottom)

        '   罫線出力１
        For i = iTop - 5 To iBottom + 5 Step -5
            plot_x0 = CInt(sheni_bottom * kokan_x)
            plot_x1 = CInt(sheni_top * kokan_x)
            plot_y0 = CInt((iTop - i) * kokan_y)
            plot_y1 = CInt((iTop - i) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
        Next i
        '   罫線出力２
        If sheni_top <= (100.0#) Then
            D = 25
        ElseIf sheni_top <= (200.0#) Then
            D = 50
        ElseIf sheni_top <= (400.0#) Then
            D = 100
        ElseIf sheni_top <= (500.0#) Then
            D = 125
        ElseIf sheni_top <= (600.0#) Then
            D = 200
        ElseIf sheni_top <= (700.0#) Then
            D = 175
        ElseIf sheni_top <= (800.0#) Then
            D = 200
        Else
            D = CInt(sheni_top * 0.5)
        End If
        ' Vertical lines between the edges: a top of 400 with D = 100 gives lines at 100, 200 and
        ' 300.
        For i = CInt(sheni_bottom + D) To CInt(sheni_top - D) Step D
            plot_x0 = CInt(i * kokan_x)
            plot_x1 = CInt(i * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            plot_y1 = CInt((iTop - iBottom) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
        Next i

        myBrush = New System.Drawing.SolidBrush(Color.Blue)
        myPen.Color = Color.Black

        ' Each pass draws segment i → i+1 and the marker at i. The last point's marker is drawn
        ' after the loop from the final plot_x1/plot_y1, and if the loop never runs it falls where
        ' the last gridline left those values.
        For i = 0 To dsou_cnt - 2
            plot_x0 = CInt(ksokudo(i) * kokan_x)
            plot_x1 = CInt(ksokudo(i + 1) * kokan_x)
            ' Depth maps as y = (iTop − soeplv) × kokan_y. With iTop 15 and iBottom −25, kokan_y =
            ' 420 / 40 = 10.5, so soeplv 0 gives 157.5, which CInt rounds to 158.
            plot_y0 = CInt((iTop - soeplv(i)) * kokan_y)
            plot_y1 = CInt((iTop - soeplv(i + 1)) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
            g.FillEllipse(myBrush, plot_x0 - 4, plot_y0 - 4, 8, 8)
            g.DrawEllipse(Pens.Black, plot_x0 - 4, plot_y0 - 4, 8, 8)
        Next

        g.FillEllipse(myBrush, plot_x1 - 4, plot_y1 - 4, 8, 8)
        g.DrawEllipse(Pens.Black, plot_x1 - 4, plot_y1 - 4, 8, 8)

        '   罫線出力１
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        Pic_絶対加速度.Refresh()

    End Sub
    ''' <summary>
    ''' Same layout as the ksokudo chart, plotting sheni against soeplv, with a top rounded to a
    ''' multiple of 5 and its own step table.
    ''' </summary>
    Private Sub myPainting_相対変位(ByVal g As Graphics)
        Dim i As Integer
        Dim myPen As Pen
        Dim myBrush As System.Drawing.SolidBrush
        Dim kurenso_kasokudo_top As Double, kurenso_kasokudo_bottom As Double
        Dim graph_x As Double = 138
        Dim graph_y As Double = 420
        Dim kokan_x As Double, kokan_y As Double
        Dim iTop As Integer, iBottom As Integer
        Dim sheni_top As Double, sheni_bottom As Double
        Dim plot_x0 As Integer, plot_x1 As Integer, plot_y0 As Integer, plot_y1 As Integer
        Dim D As Integer

        myPen = New Pen(Color.LightGray)
        g.Clear(Color.White)
        '   値域
        kurenso_kasokudo_top = graph_x
        kurenso_kasokudo_bottom = graph_y
        '   罫線出力１
        myPen.Color = Color.Black
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        myPen.Color = Color.LightGray

        If dcnt.ds <= 0 Then Exit Sub
        iTop = CInt(Int((dsou(0).hl * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        iBottom = CInt(Int((Abs(dsou(dcnt.ds - 1).hl) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        If dsou(dcnt.ds - 1).hl <= 0 Then
            iBottom = CInt(iBottom * (-1.0#))
        Else
            iBottom = iBottom - 5
        End If
        If iTop = iBottom Then iBottom = iBottom - 5

        sheni_top = 0
        sheni_bottom = 0

        For i = 0 To dsou_cnt - 1
            If sheni_top < sheni(i) Then sheni_top = sheni(i)
        Next i
        sheni_top = Int((sheni_top * 2.0# + 10.0#) * 0.1) * 10.0# * 0.5
        kokan_x = kurenso_kasokudo_top / (sheni_top - sheni_bottom)
        kokan_y = kurenso_kasokudo_bottom / (iTop - iBottom)

        '   罫線出力１
        For i = iTop - 5 To iBottom + 5 Step -5
            plot_x0 = CInt(sheni_bottom * kokan_x)
            plot_x1 = CInt(sheni_top * kokan_x)
            plot_y0 = CInt((iTop - i) * kokan_y)
            plot_y1 = CInt((iTop - i) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
        Next i
        '   罫線出力２
        If sheni_top <= (5.0#) Then
            D = 1
        ElseIf sheni_top <= (10.0#) Then
            D = 2
        ElseIf sheni_top <= (20.0#) Then
            D = 5
        ElseIf sheni_top <= (40.0#) Then
            D = 10
        Else
            D = CInt(sheni_top * 0.5)
        End If
        ' Stops at CInt(top) − 1 so no line sits on the right edge. With a top of 10 and D = 2,
        ' lines fall at 2, 4, 6 and 8.
        For i = CInt(sheni_bottom + D) To CInt(sheni_top) - 1 Step D
            plot_x0 = CInt(i * kokan_x)
            plot_x1 = CInt(i * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            plot_y1 = CInt((iTop - iBottom) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
        Next i

        myBrush = New System.Drawing.SolidBrush(Color.Blue)
        myPen.Color = Color.Black

        For i = 0 To dsou_cnt - 2
            plot_x0 = CInt(sheni(i) * kokan_x)
            plot_x1 = CInt(sheni(i + 1) * kokan_x)
            plot_y0 = CInt((iTop - soeplv(i)) * kokan_y)
            plot_y1 = CInt((iTop - soeplv(i + 1)) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
            g.FillEllipse(myBrush, plot_x0 - 4, plot_y0 - 4, 8, 8)
            g.DrawEllipse(Pens.Black, plot_x0 - 4, plot_y0 - 4, 8, 8)
        Next

        g.FillEllipse(myBrush, plot_x1 - 4, plot_y1 - 4, 8, 8)
        g.DrawEllipse(Pens.Black, plot_x1 - 4, plot_y1 - 4, 8, 8)

        '   罫線出力１
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)


        Pic_相対変位.Refresh()

    End Sub

    ''' <summary>
    ''' Same layout, plotting sendan against soeplv. Only rows 0 to dsou_cnt − 2 are used, because
    ''' the last row has no stress.
    ''' </summary>
    Private Sub myPainting_せん断応力(ByVal g As Graphics)
        Dim i As Integer
        Dim myPen As Pen
        Dim myBrush As System.Drawing.SolidBrush
        Dim kurenso_kasokudo_top As Double, kurenso_kasokudo_bottom As Double
        Dim graph_x As Double = 138
        Dim graph_y As Double = 420
        Dim kokan_x As Double, kokan_y As Double
        Dim iTop As Integer, iBottom As Integer
        Dim sheni_top As Double, sheni_bottom As Double
        Dim plot_x0 As Integer, plot_x1 As Integer, plot_y0 As Integer, plot_y1 As Integer
        Dim D As Integer

        myPen = New Pen(Color.LightGray)
        g.Clear(Color.White)
        '   値域
        kurenso_kasokudo_top = graph_x
        kurenso_kasokudo_bottom = graph_y
        '   罫線出力１
        myPen.Color = Color.Black
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        myPen.Color = Color.LightGray

        If dcnt.ds <= 0 Then Exit Sub
        iTop = CInt(Int((dsou(0).hl * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        iBottom = CInt(Int((Abs(dsou(dcnt.ds - 1).hl) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        If dsou(dcnt.ds - 1).hl <= 0 Then
            iBottom = CInt(iBottom * (-1.0#))
        Else
            iBottom = iBottom - 5
        End If
        If iTop = iBottom Then iBottom = iBottom - 5

        sheni_top = 0
        sheni_bottom = 0

        For i = 0 To dsou_cnt - 2
            If sheni_top < sendan(i) Then sheni_top = sendan(i)
        Next i
        sheni_top = Int((sheni_top + 10.0#) * 0.1) * 10.0#
        kokan_x = kurenso_kasokudo_top / (sheni_top - sheni_bottom)
        kokan_y = kurenso_kasokudo_bottom / (iTop - iBottom)

        '   罫線出力１
        For i = iTop - 5 To iBottom + 5 Step -5
            plot_x0 = CInt(sheni_bottom * kokan_x)
            plot_x1 = CInt(sheni_top * kokan_x)
            plot_y0 = CInt((iTop - i) * kokan_y)
            plot_y1 = CInt((iTop - i) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
        Next i
        '   罫線出力２
        If sheni_top <= (20.0#) Then
            D = 5
        ElseIf sheni_top <= (40.0#) Then
            D = 10
        ElseIf sheni_top <= (50.0#) Then
            D = 10
        ElseIf sheni_top <= (60.0#) Then
            D = 20
        ElseIf sheni_top <= (70.0#) Then
            D = 35
        ElseIf sheni_top <= (80.0#) Then
            D = 20
        Else
            D = CInt(sheni_top * 0.5)
        End If
        For i = CInt(sheni_bottom + D) To CInt(sheni_top - D) Step D
            plot_x0 = CInt(i * kokan_x)
            plot_x1 = CInt(i * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            plot_y1 = CInt((iTop - iBottom) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
        Next i

        myBrush = New System.Drawing.SolidBrush(Color.Blue)
        myPen.Color = Color.Black

        ' Runs to dsou_cnt − 3, so the last segment and the marker after the loop end at row
        ' dsou_cnt − 2.
        For i = 0 To dsou_cnt - 3
            plot_x0 = CInt(sendan(i) * kokan_x)
            plot_x1 = CInt(sendan(i + 1) * kokan_x)
            plot_y0 = CInt((iTop - soeplv(i)) * kokan_y)
            plot_y1 = CInt((iTop - soeplv(i + 1)) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
            g.FillEllipse(myBrush, plot_x0 - 4, plot_y0 - 4, 8, 8)
            g.DrawEllipse(Pens.Black, plot_x0 - 4, plot_y0 - 4, 8, 8)
        Next

        g.FillEllipse(myBrush, plot_x1 - 4, plot_y1 - 4, 8, 8)
        g.DrawEllipse(Pens.Black, plot_x1 - 4, plot_y1 - 4, 8, 8)

        '   罫線出力１
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        Pic_せん断応力.Refresh()

    End Sub
    ''' <summary>
    ''' Plots hizumi against soeplv on a fixed x range of 0 to 4, which gives 138 / 4 = 34.5 pixels
    ''' per unit. The position of each point comes from Marume.Log10(hizumi × 1000).
    ''' </summary>
    Private Sub myPainting_せん断ひずみ(ByVal g As Graphics)
        Dim i As Integer
        Dim myPen As Pen
        Dim myBrush As System.Drawing.SolidBrush
        Dim kurenso_kasokudo_top As Double, kurenso_kasokudo_bottom As Double
        Dim graph_x As Double = 138
        Dim graph_y As Double = 420
        Dim kokan_x As Double, kokan_y As Double
        Dim iTop As Integer, iBottom As Integer
        Dim sheni_top As Double, sheni_bottom As Double
        Dim plot_x0 As Integer, plot_x1 As Integer, plot_y0 As Integer, plot_y1 As Integer

        myPen = New Pen(Color.LightGray)
        g.Clear(Color.White)
        '   値域
        kurenso_kasokudo_top = graph_x
        kurenso_kasokudo_bottom = graph_y
        '   罫線出力１
        myPen.Color = Color.Black
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        myPen.Color = Color.LightGray

        If dcnt.ds <= 0 Then Exit Sub
        iTop = CInt(Int((dsou(0).hl * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        iBottom = CInt(Int((Abs(dsou(dcnt.ds - 1).hl) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5)
        If dsou(dcnt.ds - 1).hl <= 0 Then
            iBottom = CInt(iBottom * (-1.0#))
        Else
            iBottom = iBottom - 5
        End If
        If iTop = iBottom Then iBottom = iBottom - 5

        sheni_top = 4.0#
        sheni_bottom = 0

        kokan_x = kurenso_kasokudo_top / (sheni_top - sheni_bottom)
        kokan_y = kurenso_kasokudo_bottom / (iTop - iBottom)

        '   罫線出力１
        For i = iTop - 5 To iBottom + 5 Step -5
            plot_x0 = CInt(sheni_bottom * kokan_x)
            plot_x1 = CInt(sheni_top * kokan_x)
            plot_y0 = CInt((iTop - i) * kokan_y)
            plot_y1 = CInt((iTop - i) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
        Next i
        '   罫線出力２
        For i = 1 To 4
            plot_x0 = CInt(i * kokan_x)
            plot_x1 = CInt(i * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            plot_y1 = CInt((iTop - iBottom) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)
        Next i
        ' These four loops draw 10-pixel ticks down from the top edge at Marume.Log10(i × 10^k)
        ' for i = 2..9 and k = 0..3.
        For i = 2 To 9
            plot_x0 = CInt(Marume.Log10(i) * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x0, plot_y0 + 10)
        Next
        For i = 2 To 9
            plot_x0 = CInt(Marume.Log10(i * 10) * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x0, plot_y0 + 10)
        Next
        For i = 2 To 9
            plot_x0 = CInt(Marume.Log10(i * 100) * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x0, plot_y0 + 10)
        Next
        For i = 2 To 9
            plot_x0 = CInt(Marume.Log10(i * 1000) * kokan_x)
            plot_y0 = CInt((iTop - iTop) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x0, plot_y0 + 10)
        Next

        myBrush = New System.Drawing.SolidBrush(Color.Blue)
        myPen.Color = Color.Black

        For i = 0 To dsou_cnt - 3
            ' Uses the same transform as the labels in myPainting_せん断ひずみ軸値, so the points and
            ' labels share one axis.
            plot_x0 = CInt(Marume.Log10(hizumi(i) * 1000.0#) * kokan_x)
            plot_x1 = CInt(Marume.Log10(hizumi(i + 1) * 1000.0#) * kokan_x)
            plot_y0 = CInt((iTop - soeplv(i)) * kokan_y)
            plot_y1 = CInt((iTop - soeplv(i + 1)) * kokan_y)
            g.DrawLine(myPen, plot_x0, plot_y0, plot_x1, plot_y1)

            ' A marker is red only when hizumi(i) is 1.0001 or more and dinf.keisan is not 1.
            If hizumi(i) < 1.0001 Or dinf.keisan = 1 Then
                myBrush.Color = Color.Blue
            Else
                myBrush.Color = Color.Red
            End If
            g.FillEllipse(myBrush, plot_x0 - 4, plot_y0 - 4, 8, 8)
            g.DrawEllipse(Pens.Black, plot_x0 - 4, plot_y0 - 4, 8, 8)
        Next

        ' After the For loop, i holds dsou_cnt − 2, one past the end value. That is the row whose
        ' point sits at plot_x1/plot_y1, so the final marker takes that row's colour.
        If hizumi(i) < 1.0001 Or dinf.keisan = 1 Then
            myBrush.Color = Color.Blue
        Else
            myBrush.Color = Color.Red
        End If

        g.FillEllipse(myBrush, plot_x1 - 4, plot_y1 - 4, 8, 8)
        g.DrawEllipse(Pens.Black, plot_x1 - 4, plot_y1 - 4, 8, 8)

        '   罫線出力１
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        Pic_せん断ひずみ.Refresh()

    End Sub

    ''' <summary>
    ''' Stores CheckBox1 as 0 or 1 under Hz_PdfFlag for Load to read back, whichever way the dialog
    ''' was closed.
    ''' </summary>
    Private Sub Dialog1_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed

        If CheckBox1.Checked = False Then
            SaveSetting("Wdyn_xx3", "Settings", "Hz_PdfFlag", 0)
            Exit Sub
        Else
            SaveSetting("Wdyn_xx3", "Settings", "Hz_PdfFlag", 1)
        End If

    End Sub

    ''' <summary>
    ''' Asks for a target file through Form1's SaveFileDialog2, then copies DYN_PATH\TRANS there.
    ''' Cancel leaves with nothing changed.
    ''' </summary>
    Private Sub Btn_Trans_Click(sender As Object, e As EventArgs) Handles Btn_Trans.Click
        Dim Path As String
        On Error GoTo Line_dd
        ' Resets the shared dialog's directory, default name and filter each time, because Form1
        ' owns the dialog.
        Form1.SaveFileDialog2.InitialDirectory = ""
        Form1.SaveFileDialog2.FileName = "無題.txt"
        Form1.SaveFileDialog2.Filter = "伝達関数ﾌｧｲﾙ(*.txt)|*.txt"
        If (Form1.SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If
        ' The current drive and directory are set to DYN_PATH before the copy, while the copy
        ' itself uses a full source path.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Path = Form1.SaveFileDialog2.FileName
        FileCopy(DYN_PATH + "\" + "TRANS", Path)
        MsgBox(Path + "を作成しました", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "確認")
        Exit Sub
Line_dd:

        ' On a failed copy the error is shown, the directory is restored, and the dialog stays open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "確認")
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

    End Sub

    ''' <summary>
    ''' Dir("TRANS") looks in the current directory. When it finds no such file, the copy button is
    ''' hidden, so the copy is offered only when the file is present there.
    ''' </summary>
    Private Sub Dialog1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If Dir("TRANS") = "" Then
            Btn_Trans.Visible = False
        End If
    End Sub
End Class
