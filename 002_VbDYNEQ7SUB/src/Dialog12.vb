' Shows an acceleration response spectrum, held in the shared dacs arrays, as a log-log plot and a
' 991-row period/acceleration table. On load the form gives each picture box its own bitmap, sets
' up the grid and calls ospe_disp. ospe_disp paints the curve bitmap, then the axis-label bitmap,
' then fills the table. Both painters read the axis maxima from Form1's text boxes. When
' dfil.sbs_sw is 1, each searches the period band between dfil.sbs1 and dfil.sbs2 for the peak and
' marks it in red. OK merges the curve and the axis-name image into the axis-label bitmap and
' saves the result as a BMP file.
Imports AeC_Library01.AEC_GLOBAL
Imports AeC_Library01.AEC_GLOBAL_File

Public Class Dialog12
    Dim bmap_出力応答スペクトル As Bitmap
    Dim bmap_出力応答スペクトル軸値 As Bitmap

    ''' <summary>
    ''' Drawing the curve at (60,12) puts the plot's bottom edge at 12 + 378 = 390 on the combined
    ''' image, just above the period labels drawn at y 395. The file name is relative, and the "3F"
    ''' name is chosen when Form1.Tsb_06 is visible.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Using myGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Me.Pic_出力応答スペクトル軸値.Image)
        myGraphics.DrawImage(Pic_出力応答スペクトル.Image, New System.Drawing.Point(60, 12))
        myGraphics.DrawImage(Pic_出力応答スペクトル軸名称.Image, New System.Drawing.Point(6, 126))
        Pic_出力応答スペクトル軸値.Refresh()
        If Form1.Tsb_06.Visible = True Then
            Pic_出力応答スペクトル軸値.Image.Save("加速度応答スペクトル3F.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        Else
            Pic_出力応答スペクトル軸値.Image.Save("加速度応答スペクトル3.BMP", System.Drawing.Imaging.ImageFormat.Bmp)
        End If
        End Using
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each picture box gets a bitmap the size of the control, so the Graphics.FromImage calls in
    ''' the painters have a surface to draw on; ospe_disp must run after this.
    ''' </summary>
    Private Sub Dialog12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer
        'オブジェクト（器）を作る
        bmap_出力応答スペクトル = New System.Drawing.Bitmap(Pic_出力応答スペクトル.Size.Width, Pic_出力応答スペクトル.Size.Height)
        'PictureBox1.ImageにBitmapオブジェクトを設定する
        Pic_出力応答スペクトル.Image = bmap_出力応答スペクトル
        'オブジェクト（器）を作る
        bmap_出力応答スペクトル軸値 = New System.Drawing.Bitmap(Pic_出力応答スペクトル軸値.Size.Width, Pic_出力応答スペクトル軸値.Size.Height)
        'PictureBox1.ImageにBitmapオブジェクトを設定する
        Pic_出力応答スペクトル軸値.Image = bmap_出力応答スペクトル軸値
        ' The damping constant is shown with three decimals, so 0.05 appears as "0.050".
        Me.Text = "加速度応答ｽﾍﾟｸﾄﾙ 減衰定数=" & Format(dacs.gst, "0.000")

        Dim font2 As New Font("ＭＳ ゴシック", 11.25)
        AeC_GRID10.BorderStyle = BorderStyle.None
        AeC_GRID10.AEC_LineMenuFlag = True
        AeC_GRID10.Set_GridofRowCount_TxtAll(2)
        AeC_GRID10.DefaultCellStyle.Font = font2
        AeC_GRID10.Columns(0).HeaderText = "周期" & vbCrLf & "（秒）"
        AeC_GRID10.Columns(1).HeaderText = "加速度応答" & vbCrLf & "スペクトル" & vbCrLf & "（gal）"
        AeC_GRID10.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        AeC_GRID10.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID10.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID10.ColumnHeadersHeight = 60
        For i = 0 To AeC_GRID10.ColumnCount - 1
            AeC_GRID10.Columns(i).Width = 100
        Next
        ' The row count is fixed at 991 because ospe_disp writes rows 0 to 990 by index.
        AeC_GRID10.RowCount = 991
        For j = 0 To AeC_GRID10.RowCount - 1
            AeC_GRID10.Rows(j).Height = 20
        Next
        AeC_GRID10.RowHeadersWidth = 70
        AeC_GRID10.BorderStyle = BorderStyle.None
        ' 70 + 2 × 100 + 18 = 288 pixels, which is the row header plus both columns plus 18 extra.
        AeC_GRID10.Width = AeC_GRID10.RowHeadersWidth + AeC_GRID10.ColumnCount * 100 + 18
        AeC_GRID10.Set_KetaMoji(0, "#0.000", True)
        AeC_GRID10.Set_KetaMoji(1, "#0.000", True)
        AeC_GRID10.AEC_LineNoFlag = True 'セル自動計算時、行番号を付加する場合は「True」
        AeC_GRID10.AEC_EnterFlg = True
        ' Selecting and then deselecting cell (0,0) leaves no highlighted cell; any exception here
        ' is ignored.
        Try
            AeC_GRID10.CurrentCell = AeC_GRID10(0, 0)
            AeC_GRID10.CurrentCell.Selected = False
            AeC_GRID10.CurrentRow.Selected = False
        Catch ex As Exception
        End Try


        ' Stays 0 until ospe_disp has filled the table, which then sets it to 991.
        AeC_GRID10.AEC_RowCount = 0
        AeC_GRID10.ReadOnly = True

        Call ospe_disp()
    End Sub

    ''' <summary>
    ''' The curve is painted before the axis labels. When it runs to its end, the curve painter
    ''' leaves dfil.sbs equal to dfil.sbs1, and the label painter then saves and restores that
    ''' value.
    ''' </summary>
    Private Sub ospe_disp()
        Dim i As Long

        Dim myGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Me.Pic_出力応答スペクトル.Image)
        Call myPainting_出力応答スペクトル(myGraphics)
        myGraphics.Dispose()

        myGraphics = System.Drawing.Graphics.FromImage(Me.Pic_出力応答スペクトル軸値.Image)
        Call myPainting_出力応答スペクトル軸値(myGraphics)
        myGraphics.Dispose()

        '加速度応答ｽﾍﾟｸﾄﾙ　を表に表示
        For i = 0 To AeC_GRID10.RowCount - 1
            ' Every header and cell is blanked first, so when there is no spectrum the table is
            ' empty.
            AeC_GRID10.Rows(i).HeaderCell.Value = ""
            For j = 0 To AeC_GRID10.ColumnCount - 1
                AeC_GRID10.Rows(i).Cells(j).Value = ""
            Next
        Next
        ' Filling needs dacs.pit and dacs.dat3 to hold at least 991 values each, because rows 0 to
        ' 990 are written whatever dacs.cnt is.
        If dacs.cnt > 0 And dacs.dat3.Length > 0 Then
            For i = 0 To 990
                ' Row numbers are right-aligned to three characters; row index 6 gives "  7".
                AeC_GRID10.Rows(i).HeaderCell.Value = Space(3 - Len(Format(i + 1, ""))) & Format(i + 1, "")
                AeC_GRID10.Rows(i).Cells(0).Value = Format(dacs.pit(i), "##0.000")
                AeC_GRID10.Rows(i).Cells(1).Value = Format(dacs.dat3(i), "##0.000")
            Next
            AeC_GRID10.AEC_RowCount = 991
            Call AeC_GRID10.Set_GridofCellEditData()
        End If
    End Sub

    ''' <summary>
    ''' Period T maps to x = 380 − (log10(sp_max) − log10(T))·v_grid, and acceleration a maps to y =
    ''' (log10(sp_max1) − log10(a))·h_grid. With sp_max = 10, v_grid is 190 pixels per decade, so T
    ''' = 1 s lands at x = 190.
    ''' </summary>
    Private Sub myPainting_出力応答スペクトル(ByVal g As Graphics)
        Dim i, j As Integer
        Dim v_grid As Double
        Dim h_grid As Double
        Dim rang_width As Double '380
        Dim rang_height As Double 
        Dim co As Double
        Dim v, h As Integer
        Dim v_old, h_old As Integer
        Dim x1, y1, x2, y2 As Integer
        g.Clear(Color.White)
        Pic_出力応答スペクトル.Refresh()

        Dim sp_min As Double
        Dim sp_max As Double
        Dim sp_min1 As Double
        Dim sp_max1 As Double
        Dim d As Double
        Dim sbs_flg As Boolean

        ' Both axes start at 0.1. If a maximum read from Form1 is not above 0.1, including blank
        ' text that Val reads as 0, it falls back to 10 s or 1000 gal.
        sp_min = 0.1

        sp_max = Val(Form1.Txt_0505.Text)
        sp_min1 = 0.1
        sp_max1 = Val(Form1.Txt_0504.Text)
        If sp_min >= sp_max Then
            sp_max = 10
        End If
        If sp_min1 >= sp_max1 Then
            sp_max1 = 1000
        End If
        dinf.sp_min = sp_min
        dinf.sp_max = sp_max
        Dim p2 As New Pen(Color.LightGray)
        rang_width = 380 'Pic_出力応答スペクトル.Width
        rang_height = 378
        v_grid = rang_width / (Math.Log10(sp_max) - Math.Log10(sp_min))
        ' With sp_max1 = 1000 this is 378/(3−(−1)) = 94.5. The acceleration sp_max1 sits at y = 0.
        h_grid = rang_height / (Math.Log10(sp_max1) - Math.Log10(sp_min1))
        Dim sb_gal2 As Double
        sb_gal2 = dfil.sb_gal
        ' With the band option on, the largest dat3 inside [ss1, ss2] becomes the peak (dfil.sbs,
        ' temp), and the in-band samples form a shaded polygon under the curve.
        If dfil.sbs_sw = 1 Then
            Dim temp As Double
            Dim ss1, ss2 As Double
            temp = 0
            sbs_flg = False
            If dfil.sbs1 <= dfil.sbs2 Then
                ss1 = dfil.sbs1
                ss2 = dfil.sbs2
            Else
                ss1 = dfil.sbs2
                ss2 = dfil.sbs1
            End If
            ' pts holds 1000 points, so the band can supply at most 998 samples besides the two
            ' closing corners.
            Dim pts(999) As Point
            i = 0
            v_old = rang_width - (Math.Log10(sp_max) - Math.Log10(dacs.pit(0))) * v_grid
            h_old = (Math.Log10(sp_max1) - Math.Log10(dacs.dat3(0))) * h_grid
            For j = 0 To dacs.cnt - 1
                If dacs.pit(j) <= ss2 And dacs.pit(j) >= ss1 Then
                    If temp < dacs.dat3(j) Then
                        temp = dacs.dat3(j)
                        dfil.sbs = dacs.pit(j)
                    End If
                    pts(i).X = rang_width - (Math.Log10(sp_max) - Math.Log10(dacs.pit(j))) * v_grid
                    pts(i).Y = (Math.Log10(sp_max1) - Math.Log10(dacs.dat3(j))) * h_grid
                    i = i + 1
                End If
            Next
            ' The polygon is closed by dropping from the last and the first in-band points to y =
            ' 377, the bottom border.
            If i > 0 Then
                pts(i).X = pts(i - 1).X
                pts(i).Y = 377
                i = i + 1
                pts(i).X = pts(0).X
                pts(i).Y = 377
                i = i + 1
            End If
            ' Only the used points are copied. With no sample in the band, pts1 is empty and no
            ' fill is drawn.
            Dim pts1(i - 1) As Point
            For j = 0 To (i - 1)
                pts1(j) = pts(j)
            Next
            If i > 0 Then g.FillPolygon(Brushes.MistyRose, pts1, Drawing2D.FillMode.Alternate)
            dfil.sb_gal = temp
        End If

        ' For each decade d inside the period range, vertical lines are drawn at 2d, 3d … 10d,
        ' because co is advanced before each line.
        For i = -6 To 4
            d = 10 ^ i
            If d >= sp_min And d <= sp_max Then
                co = d
                y2 = rang_height
                For j = 1 To 9
                    co = co + d
                    x2 = rang_width - (Math.Log10(sp_max) - Math.Log10(co)) * v_grid
                    g.DrawLine(p2, x2, 0, x2, y2)
                Next
            End If
        Next
        ' Horizontal lines follow the same 2d … 10d pattern for each decade inside the
        ' acceleration range.
        For i = -6 To 4
            d = 10 ^ i
            If d >= sp_min1 And d <= sp_max1 Then
                x2 = rang_width
                co = d
                For j = 1 To 9
                    co = co + d
                    y2 = (Math.Log10(sp_max1) - Math.Log10(co)) * h_grid
                    g.DrawLine(p2, 0, y2, x2, y2)
                Next
            End If
        Next


        ' The border is drawn after the grid lines so it stays on top, and p2 stays black for the
        ' curve.
        sbs_flg = False
        p2.Color = Color.Black
        g.DrawLine(p2, 0, 0, 0, 377)
        g.DrawLine(p2, 0, 0, 379, 0)
        g.DrawLine(p2, 0, 377, 379, 377)
        g.DrawLine(p2, 379, 0, 379, 377)


        Pic_出力応答スペクトル.Refresh()

        ' With no samples, or no peak period, only the grid and the border are shown.
        If dacs.cnt = 0 Then
            Exit Sub
        End If

        If dfil.sbs < 0.0001 Then
            Exit Sub
        End If

        v_old = rang_width - (Math.Log10(sp_max) - Math.Log10(dacs.pit(0))) * v_grid
        h_old = (Math.Log10(sp_max1) - Math.Log10(dacs.dat3(0))) * h_grid
        ' Consecutive samples are joined. The first time a period passes dfil.sbs, the peak point
        ' is inserted, so the line runs exactly through it.
        For j = 1 To (dacs.cnt - 1)
            If dacs.pit(j) > dfil.sbs And sbs_flg = False And dfil.sbs > 0.0001 And dfil.sb_gal > 0 Then
                v = rang_width - (Math.Log10(sp_max) - Math.Log10(dfil.sbs)) * v_grid
                h = (Math.Log10(sp_max1) - Math.Log10(dfil.sb_gal)) * h_grid
                g.DrawLine(p2, v_old, h_old, v, h)
                v_old = v
                h_old = h
                sbs_flg = True
            End If
            v = rang_width - (Math.Log10(sp_max) - Math.Log10(dacs.pit(j))) * v_grid
            h = (Math.Log10(sp_max1) - Math.Log10(dacs.dat3(j))) * h_grid
            g.DrawLine(p2, v_old, h_old, v, h)
            v_old = v
            h_old = h
        Next
        ' Red lines drop from the peak to the bottom edge (y at sp_min1, which is 378) and run
        ' left to x at sp_min, which is 0.
        If dfil.sbs > 0.0001 And dfil.sb_gal > 0 Then
            p2.Color = Color.Red
            x1 = rang_width - (Math.Log10(sp_max) - Math.Log10(dfil.sbs)) * v_grid
            y1 = (Math.Log10(sp_max1) - Math.Log10(dfil.sb_gal)) * h_grid
            x2 = rang_width - (Math.Log10(sp_max) - Math.Log10(dfil.sbs)) * v_grid
            y2 = (Math.Log10(sp_max1) - Math.Log10(sp_min1)) * h_grid
            g.DrawLine(p2, x1, y1, x2, y2)
            x2 = rang_width - (Math.Log10(sp_max) - Math.Log10(sp_min)) * v_grid
            y2 = (Math.Log10(sp_max1) - Math.Log10(dfil.sb_gal)) * h_grid
            g.DrawLine(p2, x1, y1, x2, y2)
        End If

        Pic_出力応答スペクトル.Refresh()
        ' dfil.sbs is set to dfil.sbs1 and dfil.sb_gal to its value on entry, so the band peak
        ' found here is not kept after painting.
        dfil.sbs = dfil.sbs1
        dfil.sb_gal = sb_gal2
    End Sub

    ''' <summary>
    ''' The labels are placed for the (60,12) position at which OK later draws the curve onto this
    ''' bitmap.
    ''' </summary>
    Private Sub myPainting_出力応答スペクトル軸値(ByVal g As Graphics)
        Dim i As Integer
        Dim searchValue As Double
        Dim v_grid As Double
        Dim h_grid As Double
        Dim rang_width As Double '380
        Dim rang_height As Double 
        g.Clear(SystemColors.Control)
        Pic_出力応答スペクトル軸値.Refresh()

        Dim co As Double
        Dim x1, y1, x2, y2 As Integer

        Dim sp_min As Double
        Dim sp_max As Double
        Dim sp_min1 As Double
        Dim sp_max1 As Double

        ' The same limits and fallbacks as the curve painter are used, so the labels line up with
        ' the grid lines.
        sp_min = 0.1
        sp_max = Val(Form1.Txt_0505.Text)
        sp_min1 = 0.1
        sp_max1 = Val(Form1.Txt_0504.Text)
        If sp_min >= sp_max Then
            sp_max = 10
        End If
        If sp_min1 >= sp_max1 Then
            sp_max1 = 1000
        End If
        dinf.sp_min = sp_min
        dinf.sp_max = sp_max
        Dim font2 As New Font("ＭＳ ゴシック", 9)
        rang_width = 380 'Pic_出力応答スペクトル.Width
        rang_height = 378
        v_grid = rang_width / (Math.Log10(sp_max) - Math.Log10(sp_min))

        For i = -6 To 4
            searchValue = 10 ^ i
            If searchValue >= sp_min And searchValue <= sp_max Then
                co = searchValue
                y2 = rang_height
                x2 = rang_width - (Math.Log10(sp_max) - Math.Log10(co)) * v_grid
                ' Period labels shift left by 40% of 9 pixels per extra character. "10" gives
                ' position 4 (3.6 rounded) and is drawn at x2 + 53, y 395.
                Dim k As String = co.ToString()
                Dim KStr As Integer = (Len(k) - 1) * 9
                Dim position As Integer = KStr * 0.4
                g.DrawString(co.ToString(), font2, Brushes.Black, x2 + 57 - position, y2 + 17)
            End If
        Next

        Dim sb_gal2 As Double
        Dim sbs2 As Double
        sb_gal2 = dfil.sb_gal
        sbs2 = dfil.sbs
        ' The band peak search is repeated so the red labels match the marked peak; the values
        ' saved above are restored at the end.
        If dfil.sbs_sw = 1 Then
            Dim temp As Double
            Dim ss1, ss2 As Double
            temp = 0
            If dfil.sbs1 <= dfil.sbs2 Then
                ss1 = dfil.sbs1
                ss2 = dfil.sbs2
            Else
                ss1 = dfil.sbs2
                ss2 = dfil.sbs1
            End If
            For i = 0 To (dacs.cnt - 1)
                If dacs.pit(i) <= ss2 And dacs.pit(i) >= ss1 Then
                    If temp < dacs.dat3(i) Then
                        temp = dacs.dat3(i)
                        dfil.sbs = dacs.pit(i)
                        dfil.sb_gal = temp
                    End If
                End If
            Next
        End If

        'X軸の値
        If dfil.sbs > 0.0001 Then x1 = rang_width - (Math.Log10(sp_max) - Math.Log10(dfil.sbs)) * v_grid
        y1 = rang_height
        ' The period is padded to six characters, so 0.5 formats as "0.500" and gets one leading
        ' space.
        Dim davg As String = Space(6 - Len(Format(dfil.sbs, "###0.000"))) & Format(dfil.sbs, "###0.000")
        If dfil.sbs > 0.0001 Then g.DrawString(davg, font2, Brushes.Red, x1 + 50, y1 + 17)

        'y軸の値
        h_grid = rang_height / (Math.Log10(sp_max1) - Math.Log10(sp_min1))
        For i = -6 To 4
            searchValue = 10 ^ i
            If searchValue >= sp_min1 And searchValue <= sp_max1 Then
                x1 = rang_width
                y1 = (Math.Log10(sp_max1) - Math.Log10(searchValue)) * h_grid
                davg = Space(6 - Len(searchValue.ToString())) & searchValue.ToString()
                g.DrawString(davg, font2, Brushes.Black, 18, y1 + 4)
            End If
        Next
        g.DrawString("周期（秒）", font2, Brushes.Black, 230, 410)

        x1 = rang_width 'Pic_出力応答スペクトル.Width
        ' Fewer decimal places are shown as the peak grows: 245.67 gal shows as "   246" and 12.34
        ' as "  12.3".
        If dfil.sb_gal > 0 Then y1 = (Math.Log10(sp_max1) - Math.Log10(dfil.sb_gal)) * h_grid
        If dfil.sb_gal > 100 Then
            davg = Space(6 - Len(Format(dfil.sb_gal, "###0"))) & Format(dfil.sb_gal, "###0")
            g.DrawString(davg, font2, Brushes.Red, 18, y1 + 6)
        ElseIf dfil.sb_gal > 10 Then
            davg = Space(6 - Len(Format(dfil.sb_gal, "###0.0"))) & Format(dfil.sb_gal, "###0.0")
            g.DrawString(davg, font2, Brushes.Red, 18, y1 + 6)
        ElseIf dfil.sb_gal > 1 Then
            davg = Space(6 - Len(Format(dfil.sb_gal, "###0.00"))) & Format(dfil.sb_gal, "###0.00")
            g.DrawString(davg, font2, Brushes.Red, 18, y1 + 6)
        ElseIf dfil.sb_gal > 0 Then
            davg = Space(6 - Len(Format(dfil.sb_gal, "###0.000"))) & Format(dfil.sb_gal, "###0.000")
            g.DrawString(davg, font2, Brushes.Red, 18, y1 + 6)
        End If
        Pic_出力応答スペクトル軸値.Refresh()
        ' The peak period and acceleration are put back to the values held on entry.
        dfil.sbs = sbs2
        dfil.sb_gal = sb_gal2
    End Sub
End Class
