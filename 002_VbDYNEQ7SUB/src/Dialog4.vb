''' <summary>
''' Displays analysis results held in module-level arrays and records such as mslv_F, ksokudo_F,
''' twav_F, dwav_F and dafs_F. The form shows an acceleration time history, a log-log Fourier
''' spectrum, four elevation profiles and a per-level table. Load gives every PictureBox a bitmap of
''' its own size and paints each chart into it through a pair of painters: one draws the plot area,
''' and the matching _軸値 painter draws the tick labels on a larger axis canvas. OK lays plot images
''' over their axis canvases and saves them as BMP files in DYN_PATH. It then repaints the time
''' history with the input wave, saves that too, and copies the two spectrum limits back to Form1.
''' The two text boxes set the spectrum's axis maxima and repaint it as they change, and a separate
''' button copies the wave_ans file to a chosen path.
''' </summary>
Public Class Dialog4
    Inherits System.Windows.Forms.Form
    '図面変数()
    Dim bmap_加速度時刻歴 As Bitmap
    ''' <summary>
    ''' Backing bitmap of the time-history axis canvas. OK draws the plot bitmap onto this one, so
    ''' it ends up holding the combined picture that is saved.
    ''' </summary>
    Dim bmap_加速度時刻歴軸値 As Bitmap

    ''' <summary>
    ''' Plot-area bitmaps for the four elevation profiles. Load assigns each one as its PictureBox's
    ''' Image, so drawing through Graphics.FromImage on that Image persists across repaints.
    ''' </summary>
    Dim bmap_絶対加速度 As Bitmap
    Dim bmap_相対変位 As Bitmap
    Dim bmap_せん断応力 As Bitmap
    Dim bmap_せん断ひずみ As Bitmap

    ''' <summary>
    ''' Axis canvases for the same four profiles; they receive only elevation and value labels, not
    ''' the plotted data.
    ''' </summary>
    Dim bmap_絶対加速度軸値 As Bitmap
    Dim bmap_相対変位軸値 As Bitmap
    Dim bmap_せん断応力軸値 As Bitmap
    Dim bmap_せん断ひずみ軸値 As Bitmap

    ''' <summary>
    ''' Log-log spectrum plot and its axis canvas; both are repainted whenever either limit text box
    ''' changes while the form is visible.
    ''' </summary>
    Dim bmap_出力フーリエスペクトル As Bitmap
    Dim bmap_出力フーリエスペクトル軸値 As Bitmap
    ''' <summary>
    ''' Exports the charts as BMP files and returns the spectrum limits to Form1. Order matters
    ''' because axis canvases are drawn over in place: the output-wave composite must be saved
    ''' before that canvas is cleared and repainted for the input wave.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim Graf As Graphics

        ' The Save calls below use bare file names, so switching the current drive and directory
        ' places the BMP files in DYN_PATH.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' Offset (60,12) places the plot inside the label frame, and the axis-name picture goes at
        ' (6,126). The composite stays in the axis bitmap after saving.
        Graf = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        Graf.DrawImage(Pic_出力フーリエスペクトル.Image, New Point(60, 12))
        Graf.DrawImage(Pic_出力フーリエスペクトル軸名称.Image, New Point(6, 126))
        Pic_出力フーリエスペクトル軸値.Refresh()
        Pic_出力フーリエスペクトル軸値.Image.Save("加速度フーリエスペクトル1F.BMP", Imaging.ImageFormat.Bmp)
        Graf.Dispose()

        ' Offset (68,27) lines the curve up with the axis painter: the plot's baseline y=120 lands
        ' on the axis zero line at y=147, and its time origin x=5 lands on the first tick at x=73.
        Graf = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        Graf.DrawImage(Pic_加速度時刻歴.Image, New Point(68, 27))
        Pic_加速度時刻歴軸値.Refresh()
        Pic_加速度時刻歴軸値.Image.Save("地表面加速度波形1F.BMP", Imaging.ImageFormat.Bmp)
        Graf.Dispose()

        ' Hiding the form first keeps the swap to the input wave, drawn next into the same
        ' bitmaps, out of view.
        Visible = False

        Dim gr As Graphics
        gr = Graphics.FromImage(Me.Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴2(gr)
        gr.Dispose()

        ' Clearing the axis canvas here removes the output-wave composite made above before the
        ' input wave is laid over it.
        gr = Graphics.FromImage(Me.Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値2(gr)
        gr.Dispose()

        Graf = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        Graf.DrawImage(Pic_加速度時刻歴.Image, New Point(68, 27))
        Pic_加速度時刻歴軸値.Refresh()

        Pic_加速度時刻歴軸値.Image.Save("入力加速度波形F.BMP", Imaging.ImageFormat.Bmp)

        Graf.Dispose()

        ' Val turns empty or non-numeric text into 0 and reads only a leading number, so "50Hz"
        ' gives 50.
        Form1.F_para1 = Val(Txt_0506.Text)              '最大の振動数
        Form1.F_para2 = Val(Txt_0507.Text)              '最大のフーリエスペクトル値        
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates every chart bitmap before any painting, because each painter draws into
    ''' PictureBox.Image and needs an image there. It then paints all charts and fills the result
    ''' table.
    ''' </summary>
    Private Sub Dialog4_Load(sender As Object, e As EventArgs) Handles Me.Load


        ' Each bitmap matches its control's size, but the painters use fixed pixel extents:
        ' 138x420 for profiles, 380x378 for the spectrum and a 775x309 frame for the time-history
        ' axis.
        bmap_加速度時刻歴 = New Bitmap(Me.Pic_加速度時刻歴.Size.Width, Me.Pic_加速度時刻歴.Size.Height)
        Me.Pic_加速度時刻歴.Image = bmap_加速度時刻歴
        bmap_加速度時刻歴軸値 = New Bitmap(Me.Pic_加速度時刻歴軸値.Size.Width, Me.Pic_加速度時刻歴軸値.Size.Height)
        Me.Pic_加速度時刻歴軸値.Image = bmap_加速度時刻歴軸値

        bmap_出力フーリエスペクトル = New Bitmap(Me.Pic_出力フーリエスペクトル.Size.Width, Me.Pic_出力フーリエスペクトル.Size.Height)
        Me.Pic_出力フーリエスペクトル.Image = bmap_出力フーリエスペクトル
        bmap_出力フーリエスペクトル軸値 = New Bitmap(Me.Pic_出力フーリエスペクトル軸値.Size.Width, Me.Pic_出力フーリエスペクトル軸値.Size.Height)
        Me.Pic_出力フーリエスペクトル軸値.Image = bmap_出力フーリエスペクトル軸値

        bmap_絶対加速度 = New Bitmap(Me.Pic_絶対加速度.Size.Width, Me.Pic_絶対加速度.Size.Height)
        Me.Pic_絶対加速度.Image = bmap_絶対加速度
        bmap_相対変位 = New Bitmap(Me.Pic_相対変位.Size.Width, Me.Pic_相対変位.Size.Height)
        Me.Pic_相対変位.Image = bmap_相対変位
        bmap_せん断応力 = New Bitmap(Me.Pic_せん断応力.Size.Width, Me.Pic_せん断応力.Size.Height)
        Me.Pic_せん断応力.Image = bmap_せん断応力
        bmap_せん断ひずみ = New Bitmap(Me.Pic_せん断ひずみ.Size.Width, Me.Pic_せん断ひずみ.Size.Height)
        Me.Pic_せん断ひずみ.Image = bmap_せん断ひずみ

        bmap_絶対加速度軸値 = New Bitmap(Me.Pic_絶対加速度軸値.Size.Width, Me.Pic_絶対加速度軸値.Size.Height)
        Me.Pic_絶対加速度軸値.Image = bmap_絶対加速度軸値
        bmap_相対変位軸値 = New Bitmap(Me.Pic_相対変位軸値.Size.Width, Me.Pic_相対変位軸値.Size.Height)
        Me.Pic_相対変位軸値.Image = bmap_相対変位軸値
        bmap_せん断応力軸値 = New Bitmap(Me.Pic_せん断応力軸値.Size.Width, Me.Pic_せん断応力軸値.Size.Height)
        Me.Pic_せん断応力軸値.Image = bmap_せん断応力軸値
        bmap_せん断ひずみ軸値 = New Bitmap(Me.Pic_せん断ひずみ軸値.Size.Width, Me.Pic_せん断ひずみ軸値.Size.Height)
        Me.Pic_せん断ひずみ軸値.Image = bmap_せん断ひずみ軸値


        Dim gr As Graphics
        gr = Graphics.FromImage(Me.Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(gr)
        gr.Dispose()


        ' The spectrum painters read their limits straight from Txt_0507 and Txt_0506, so here
        ' they see the boxes' designer contents; the boxes are filled from Form1 only at the end
        ' of Load.
        gr = Graphics.FromImage(Me.Pic_出力フーリエスペクトル.Image)
        myPainting_出力フーリエスペクトル(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_出力フーリエスペクトル軸値.Image)
        myPainting_出力フーリエスペクトル軸値(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_絶対加速度.Image)
        myPainting_絶対加速度(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_絶対加速度軸値.Image)
        myPainting_絶対加速度軸値(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_相対変位.Image)
        myPainting_相対変位(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_相対変位軸値.Image)
        myPainting_相対変位軸値(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_せん断応力.Image)
        myPainting_せん断応力(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_せん断応力軸値.Image)
        myPainting_せん断応力軸値(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_せん断ひずみ.Image)
        myPainting_せん断ひずみ(gr)
        gr.Dispose()

        gr = Graphics.FromImage(Me.Pic_せん断ひずみ軸値.Image)
        myPainting_せん断ひずみ軸値(gr)


        gr.Dispose()

        ' Six columns with one row per analysis level up to dsou_cnt_F; the grid is made read-only
        ' once filled.
        With AeC_GRID1
            .BorderStyle = BorderStyle.None
            .AEC_LineMenuFlag = True
            .Set_GridofRowCount_TxtAll(6)
            .Columns(0).HeaderText = "解析標高(m)"
            .Columns(1).HeaderText = "絶対加速度(gal)"
            .Columns(2).HeaderText = "絶対速度(cm/sec)"
            .Columns(3).HeaderText = "相対変位(cm)"
            .Columns(4).HeaderText = "せん断応力(kN/m2)"
            .Columns(5).HeaderText = "最大ひずみ(%)"

            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .ColumnHeadersHeight = 60

            ' Columns are a fixed 90 pixels and rows 20 pixels. The row count is set to 100 before
            ' filling, independent of dsou_cnt_F.
            For j As Integer = 0 To .ColumnCount - 1
                .Columns(j).Width = 90
            Next
            .RowCount = 100
            For j As Integer = 0 To .RowCount - 1
                .Rows(j).Height = 20
            Next

            .RowHeadersWidth = 50
            .BorderStyle = BorderStyle.None
            ' Width fits the row header plus six 90-pixel columns and 18 pixels more: 50 + 6*90 +
            ' 18 = 608.
            .Width = .RowHeadersWidth + .ColumnCount * 90 + 18

            .Set_KetaMoji(0, "#0.000", True) : .Set_KetaMoji(1, "#0.000", True)
            .Set_KetaMoji(2, "#0.000", True) : .Set_KetaMoji(3, "#0.000", True)
            .Set_KetaMoji(4, "#0.000", True) : .Set_KetaMoji(5, "#0.000", True)

            .AEC_LineNoFlag = True
            .AEC_EnterFlg = True
            ' Setting a current cell and then clearing the selection leaves no highlighted cell;
            ' any exception here is swallowed so it cannot stop Load.
            Try
                .CurrentCell = .Item(0, 0)
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try
            ' Row headers are numbered from 1. The last level gets "-" for shear stress here and
            ' for strain in the next loop, matching the profile painters, which also leave that
            ' level's stress and strain out.
            For j As Integer = 0 To dsou_cnt_F - 1
                .Rows(j).HeaderCell.Value = CStr(j + 1)
                .Rows(j).Cells(0).Value = Format(mslv_F(j), "##0.000")
                .Rows(j).Cells(1).Value = Format(ksokudo_F(j), "##0.000")
                .Rows(j).Cells(2).Value = Format(sokudo_F(j), "##0.000")
                .Rows(j).Cells(3).Value = Format(sheni_F(j), "##0.000")
                If j = dsou_cnt_F - 1 Then
                    .Rows(j).Cells(4).Value = "-"
                Else
                    .Rows(j).Cells(4).Value = Format(sendan_F(j), "##0.000")
                End If
            Next

            For j As Integer = 0 To dsou_cnt_F - 1
                If j = dsou_cnt_F - 1 Then
                    .Rows(j).Cells(5).Value = "-"
                Else
                    .Rows(j).Cells(5).Value = Format(hizumi_F(j), "##0.000")
                End If
            Next
            .AEC_RowCount = dsou_cnt_F
            .ReadOnly = True
            .EndEdit()
        End With
        ' An empty format string gives the general number form, such as 50 or 0.5. A change here
        ' can raise TextChanged, whose handler repaints only when the form is visible.
        Txt_0506.Text = Format(Form1.F_para1, "")
        Txt_0507.Text = Format(Form1.F_para2, "")
    End Sub

    ''' <summary>
    ''' Plots peak shear strain against elevation on a four-decade log axis, where x =
    ''' Log10(strain*1000)*34.5. So 0.001% sits at the left edge, 0.1% at 69 px and 10% at the right
    ''' edge 138. Elevation runs down the 420-pixel height from min_y at the top.
    ''' </summary>
    Private Sub myPainting_せん断ひずみ(g As Graphics)
        Dim x0 As Integer
        Dim x1 As Integer
        Dim y0 As Integer
        Dim y1 As Integer

        Dim myPen As New Pen(Color.LightGray)
        g.Clear(Color.White)

        Dim c_width As Double
        Dim c_height As Double

        c_width = 138
        c_height = 420
        myPen.Color = Color.Black
        ' The frame is drawn before the early exit so an empty result still shows an outlined box,
        ' and it is drawn again in black after the data.
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)
        myPen.Color = Color.LightGray

        If dcnt_F.ds <= 0 Then Exit Sub
        Dim min_y As Integer
        Dim max_y As Integer

        ' min_y rounds the first elevation up to a multiple of 5: 12.3 gives Int(3.4599)*10*0.5 =
        ' 15, and 10.0 stays 10. max_y rounds the magnitude of the last elevation the same way. A
        ' negative value becomes the negated result (-20.4 gives -25), while a positive one is
        ' lowered by 5 (3.2 gives 0).
        min_y = Int((mslv_F(0) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        max_y = Int((Math.Abs(mslv_F(dsou_cnt_F - 1)) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        If mslv_F(dsou_cnt_F - 1) <= 0.0# Then
            max_y = max_y * -1
        Else
            max_y = max_y - 5
        End If
        ' Keeps the span non-zero so div_y never divides by zero. With 15 and -25, div_y = 420/40
        ' = 10.5 pixels per metre, and a level maps to (min_y - level)*div_y.
        If min_y = max_y Then max_y = max_y - 5
        Dim min_x As Double
        Dim max_x As Double
        Dim div_y As Double
        Dim div_x As Double

        min_x = 0.0#
        max_x = 4.0#
        div_x = c_width / (max_x - min_x)
        div_y = c_height / (min_y - max_y)

        Dim y As Integer
        ' Horizontal grid lines every 5 m, skipping the top and bottom rows that the frame already
        ' draws; the axis painter labels every 5 m including both ends.
        For y = (min_y - 5) To (max_y + 5) Step -5
            x0 = min_x * div_x
            x1 = max_x * div_x
            y0 = (min_y - y) * div_y
            y1 = (min_y - y) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
        Next
        Dim i_x As Integer

        ' Vertical lines at each decade boundary, 1 to 4 in log units.
        For i_x = 1 To 4 Step 1
            x0 = i_x * div_x
            x1 = i_x * div_x
            y0 = (min_y - min_y) * div_y
            y1 = (min_y - max_y) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
        Next

        ' Short ticks for 2 through 9 times each decade, 10 pixels down from the top edge; the
        ' four loops cover the four decades.
        For i_x = 2 To 9 Step 1
            x0 = Log10(i_x) * div_x
            y0 = (min_y - min_y) * div_y
            g.DrawLine(myPen, x0, y0, x0, y0 + 10)
        Next
        For i_x = 2 To 9 Step 1
            x0 = Log10(i_x * 10) * div_x
            y0 = (min_y - min_y) * div_y
            g.DrawLine(myPen, x0, y0, x0, y0 + 10)
        Next
        For i_x = 2 To 9 Step 1
            x0 = Log10(i_x * 100) * div_x
            y0 = (min_y - min_y) * div_y
            g.DrawLine(myPen, x0, y0, x0, y0 + 10)
        Next
        For i_x = 2 To 9 Step 1
            x0 = Log10(i_x * 1000) * div_x
            y0 = (min_y - min_y) * div_y
            g.DrawLine(myPen, x0, y0, x0, y0 + 10)
        Next

        Dim pBrush As New SolidBrush(Color.Blue)
        myPen.Color = Color.Black

        Dim i As Integer
        ' Stops at dsou_cnt_F-3 because the last level has no strain. With n levels the segments
        ' join points 0..n-2, and nothing is drawn for fewer than three levels. Each start point
        ' gets a marker, and the final point's marker is added after the loop.
        For i = 0 To dsou_cnt_F - 3
            x0 = Log10(hizumi_F(i) * 1000) * div_x
            x1 = Log10(hizumi_F(i + 1) * 1000) * div_x
            y0 = (min_y - mslv_F(i)) * div_y
            y1 = (min_y - mslv_F(i + 1)) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
            g.FillEllipse(pBrush, x0 - 4, y0 - 4, 8, 8)
            g.DrawEllipse(Pens.Black, x0 - 4, y0 - 4, 8, 8)
        Next
        g.FillEllipse(pBrush, x1 - 4, y1 - 4, 8, 8)
        g.DrawEllipse(Pens.Black, x1 - 4, y1 - 4, 8, 8)

        ' The outline is redrawn after the data so markers near an edge do not cover it.
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        Me.Pic_せん断ひずみ.Refresh()

    End Sub
    ''' <summary>
    ''' Writes elevation labels every 5 m and decade labels 0.01, 0.1, 1 and 10 on the strain axis
    ''' canvas. It computes the same min_y, max_y and scales as the plot, so the labels line up with
    ''' its grid.
    ''' </summary>
    Private Sub myPainting_せん断ひずみ軸値(g As Graphics)
        Dim myPen As New Pen(Color.Black)
        Dim c_width As Double
        Dim c_height As Double
        c_width = 138
        c_height = 420
        Dim min_x As Double
        Dim max_x As Double
        Dim div_y As Double
        Dim div_x As Double
        Dim MyFont As New Font("ＭＳ ゴシック", 9)
        If dcnt_F.ds <= 0 Then Exit Sub
        Dim min_y As Integer
        Dim max_y As Integer

        min_y = Int((mslv_F(0) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        max_y = Int((Math.Abs(mslv_F(dsou_cnt_F - 1)) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        If mslv_F(dsou_cnt_F - 1) <= 0.0# Then
            max_y = max_y * -1
        Else
            max_y = max_y - 5
        End If
        If min_y = max_y Then max_y = max_y - 5

        min_x = 0.0#
        max_x = 4.0#
        div_x = c_width / (max_x - min_x)
        div_y = c_height / (min_y - max_y)

        Dim x0 As Integer
        Dim x1 As Integer

        Dim y0 As Integer
        Dim y1 As Integer
        Dim i As Integer
        Dim y As Integer
        Dim y_text As String = ""
        y_text = ""

        For y = min_y To max_y Step -5
            x0 = min_x * div_x
            x1 = max_x * div_x

            y0 = (min_y - y) * div_y
            y1 = (min_y - y) * div_y
            ' Right-aligns the label in five characters, so "-25" is preceded by two spaces.
            y_text = Space(5 - Len(y.ToString)) & y.ToString

            g.DrawString(y_text, MyFont, Brushes.Black, x0 + 10, y0 + 18)
        Next

        For i = 1 To 4 Step 1
            If i = 0 Then y_text = ""
            If i = 1 Then y_text = "0.01"
            If i = 2 Then y_text = "0.1"
            If i = 3 Then y_text = "1"
            If i = 4 Then y_text = "10"

            ' Places each decade label by its own value: Val("0.1")*1000 = 100 and Log10 gives 2,
            ' so x = 69 before the +23 offset.
            x0 = Log10(Val(y_text) * 1000) * div_x
            y0 = (min_y - min_y) * div_y
            y_text = Space(5 - Len(y_text)) & y_text
            g.DrawString(y_text, MyFont, Brushes.Black, x0 + 23, y0 + 5)
        Next
        Me.Pic_せん断ひずみ軸値.Refresh()
    End Sub
    ''' <summary>
    ''' Same layout as the strain plot but with a linear stress axis from 0 to max_x, using only the
    ''' first dsou_cnt_F-1 levels since the last has no stress.
    ''' </summary>
    Private Sub myPainting_せん断応力(g As Graphics)
        Dim x0 As Integer
        Dim x1 As Integer
        Dim y0 As Integer
        Dim y1 As Integer

        Dim myPen As New Pen(Color.LightGray)
        g.Clear(Color.White)

        Dim c_width As Double
        Dim c_height As Double

        c_width = 138
        c_height = 420
        myPen.Color = Color.Black
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)
        myPen.Color = Color.LightGray

        If dcnt_F.ds <= 0 Then Exit Sub
        Dim min_y As Integer
        Dim max_y As Integer

        min_y = Int((mslv_F(0) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        max_y = Int((Math.Abs(mslv_F(dsou_cnt_F - 1)) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        If mslv_F(dsou_cnt_F - 1) <= 0.0# Then
            max_y = max_y * -1
        Else
            max_y = max_y - 5
        End If
        If min_y = max_y Then max_y = max_y - 5
        Dim min_x As Double
        Dim max_x As Double
        Dim div_y As Double
        Dim div_x As Double
        Dim i As Integer

        min_x = 0.0#
        max_x = 0.0#
        ' The scale maximum comes from levels 0..n-2 and is raised to the next multiple of 10
        ' strictly above it. 23.4 gives Int(3.34)*10 = 30, and 30 gives 40, so the maximum is at
        ' least 10 and div_x never divides by zero.
        For i = 0 To dsou_cnt_F - 2
            If max_x < sendan_F(i) Then max_x = sendan_F(i)
        Next
        max_x = Int((max_x + 10) * 0.1) * 10.0#
        div_x = c_width / (max_x - min_x)
        div_y = c_height / (min_y - max_y)

        Dim y As Integer
        For y = (min_y - 5) To (max_y + 5) Step -5
            x0 = min_x * div_x
            x1 = max_x * div_x
            y0 = (min_y - y) * div_y
            y1 = (min_y - y) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
        Next
        Dim i_x As Integer
        Dim d_step As Integer
        ' Grid spacing is chosen from the rounded maximum, and above 80 it is half the maximum.
        ' For example, max_x = 30 uses 10 and draws inner lines at 10 and 20.
        If max_x <= 20 Then
            d_step = 5
        ElseIf max_x <= 40 Then
            d_step = 10
        ElseIf max_x <= 50 Then
            d_step = 10
        ElseIf max_x <= 60 Then
            d_step = 20
        ElseIf max_x <= 70 Then
            d_step = 35
        ElseIf max_x <= 80 Then
            d_step = 20
        Else
            d_step = max_x * 0.5
        End If
        ' Runs from one step in to one step short of max_x, since the frame already marks 0 and
        ' the maximum.
        For i_x = min_x + d_step To max_x - d_step Step d_step
            x0 = i_x * div_x
            x1 = i_x * div_x
            y0 = (min_y - min_y) * div_y
            y1 = (min_y - max_y) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
        Next

        Dim pBrush As New SolidBrush(Color.Blue)
        myPen.Color = Color.Black

        ' As in the strain plot, segments stop at level n-2, and at least three levels are needed
        ' for any line.
        For i = 0 To dsou_cnt_F - 3
            x0 = (sendan_F(i)) * div_x
            x1 = (sendan_F(i + 1)) * div_x
            y0 = (min_y - mslv_F(i)) * div_y
            y1 = (min_y - mslv_F(i + 1)) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
            g.FillEllipse(pBrush, x0 - 4, y0 - 4, 8, 8)
            g.DrawEllipse(Pens.Black, x0 - 4, y0 - 4, 8, 8)
        Next
        g.FillEllipse(pBrush, x1 - 4, y1 - 4, 8, 8)
        g.DrawEllipse(Pens.Black, x1 - 4, y1 - 4, 8, 8)

        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        Me.Pic_せん断応力.Refresh()

    End Sub
    ''' <summary>
    ''' Recomputes the stress scale exactly as the plot painter does; the two must stay identical or
    ''' the labels drift off the grid lines.
    ''' </summary>
    Private Sub myPainting_せん断応力軸値(g As Graphics)
        Dim myPen As New Pen(Color.Black)
        Dim c_width As Double
        Dim c_height As Double
        c_width = 138
        c_height = 420
        Dim min_x As Double
        Dim max_x As Double
        Dim div_y As Double
        Dim div_x As Double
        Dim MyFont As New Font("ＭＳ ゴシック", 9)
        If dcnt_F.ds <= 0 Then Exit Sub
        Dim min_y As Integer
        Dim max_y As Integer

        min_y = Int((mslv_F(0) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        max_y = Int((Math.Abs(mslv_F(dsou_cnt_F - 1)) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        If mslv_F(dsou_cnt_F - 1) <= 0.0# Then
            max_y = max_y * -1
        Else
            max_y = max_y - 5
        End If
        If min_y = max_y Then max_y = max_y - 5

        Dim i As Integer
        min_x = 0.0#
        max_x = 0.0#
        For i = 0 To dsou_cnt_F - 2
            If max_x < sendan_F(i) Then max_x = sendan_F(i)
        Next
        max_x = Int((max_x + 10) * 0.1) * 10.0#
        div_x = c_width / (max_x - min_x)
        div_y = c_height / (min_y - max_y)

        Dim x0 As Integer
        Dim x1 As Integer

        Dim y0 As Integer
        Dim y1 As Integer
        Dim y As Integer
        Dim y_text As String = ""
        y_text = ""


        For y = min_y To max_y Step -5
            x0 = min_x * div_x
            x1 = max_x * div_x

            y0 = (min_y - y) * div_y
            y1 = (min_y - y) * div_y
            y_text = Space(5 - Len(y.ToString)) & y.ToString

            g.DrawString(y_text, MyFont, Brushes.Black, x0 + 10, y0 + 18)
        Next

        Dim d_step As Integer
        If max_x <= 20 Then
            d_step = 5
        ElseIf max_x <= 40 Then
            d_step = 10
        ElseIf max_x <= 50 Then
            d_step = 10
        ElseIf max_x <= 60 Then
            d_step = 20
        ElseIf max_x <= 70 Then
            d_step = 35
        ElseIf max_x <= 80 Then
            d_step = 20
        Else
            d_step = max_x * 0.5
        End If

        ' Labels every step from 0, and includes max_x when it is a multiple of the step, for
        ' example 0, 35 and 70 for a maximum of 70.
        For i = min_x To max_x Step d_step
            x0 = i * div_x
            x1 = i * div_x

            y0 = (min_y - min_y) * div_y
            y1 = (min_y - max_y) * div_y
            y_text = Space(5 - Len(i.ToString)) & i.ToString
            g.DrawString(y_text, MyFont, Brushes.Black, x0 + 23, y0 + 5)
        Next
        Me.Pic_せん断応力軸値.Refresh()
    End Sub
    ''' <summary>
    ''' Labels for the absolute-acceleration profile. Unlike stress, the maximum is taken over all
    ''' levels and rounded to the next multiple of 100 above it.
    ''' </summary>
    Private Sub myPainting_絶対加速度軸値(g As Graphics)
        Dim myPen As New Pen(Color.Black)
        Dim c_width As Double
        Dim c_height As Double
        c_width = 138
        c_height = 420
        Dim min_x As Double
        Dim max_x As Double
        Dim div_y As Double
        Dim div_x As Double
        Dim MyFont As New Font("ＭＳ ゴシック", 9)
        If dcnt_F.ds <= 0 Then Exit Sub
        Dim min_y As Integer
        Dim max_y As Integer

        min_y = Int((mslv_F(0) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        max_y = Int((Math.Abs(mslv_F(dsou_cnt_F - 1)) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        If mslv_F(dsou_cnt_F - 1) <= 0.0# Then
            max_y = max_y * -1
        Else
            max_y = max_y - 5
        End If
        If min_y = max_y Then max_y = max_y - 5

        Dim i As Integer
        min_x = 0.0#
        max_x = 0.0#
        For i = 0 To dsou_cnt_F - 1
            If max_x < ksokudo_F(i) Then max_x = ksokudo_F(i)
        Next
        ' For example, 345 gives Int(4.45)*100 = 400, while a peak of exactly 400 gives 500; the
        ' result is never below 100.
        max_x = Int((max_x + 100) * 0.01) * 100.0#
        div_x = c_width / (max_x - min_x)
        div_y = c_height / (min_y - max_y)

        Dim x0 As Integer
        Dim x1 As Integer

        Dim y0 As Integer
        Dim y1 As Integer
        Dim y As Integer
        Dim y_text As String = ""
        y_text = ""


        For y = min_y To max_y Step -5
            x0 = min_x * div_x
            x1 = max_x * div_x

            y0 = (min_y - y) * div_y
            y1 = (min_y - y) * div_y
            y_text = Space(5 - Len(y.ToString)) & y.ToString

            g.DrawString(y_text, MyFont, Brushes.Black, x0 + 10, y0 + 18)
        Next

        ' Label spacing by range: a maximum of 400 gives steps of 100 labelled 0 to 400, and 700
        ' gives 0, 175, 350, 525 and 700.
        Dim d_step As Integer
        If max_x <= 100 Then
            d_step = 25
        ElseIf max_x <= 200 Then
            d_step = 50
        ElseIf max_x <= 400 Then
            d_step = 100
        ElseIf max_x <= 500 Then
            d_step = 125
        ElseIf max_x <= 600 Then
            d_step = 200
        ElseIf max_x <= 700 Then
            d_step = 175
        ElseIf max_x <= 800 Then
            d_step = 200
        Else
            d_step = max_x * 0.5
        End If

        For i = min_x To max_x Step d_step
            x0 = i * div_x
            x1 = i * div_x

            y0 = (min_y - min_y) * div_y
            y1 = (min_y - max_y) * div_y
            y_text = Space(5 - Len(i.ToString)) & i.ToString
            g.DrawString(y_text, MyFont, Brushes.Black, x0 + 23, y0 + 5)
        Next
        Me.Pic_絶対加速度軸値.Refresh()
    End Sub
    ''' <summary>
    ''' Plots absolute acceleration against elevation for all dsou_cnt_F levels, with the same
    ''' elevation scale as the other profiles and the same rounded maximum as its axis painter.
    ''' </summary>
    Private Sub myPainting_絶対加速度(g As Graphics)
        Dim x0 As Integer
        Dim x1 As Integer
        Dim y0 As Integer
        Dim y1 As Integer

        Dim myPen As New Pen(Color.LightGray)
        g.Clear(Color.White)

        Dim c_width As Double
        Dim c_height As Double

        c_width = 138
        c_height = 420
        myPen.Color = Color.Black
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)
        myPen.Color = Color.LightGray

        If dcnt_F.ds <= 0 Then Exit Sub
        Dim min_y As Integer
        Dim max_y As Integer

        min_y = Int((mslv_F(0) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        max_y = Int((Math.Abs(mslv_F(dsou_cnt_F - 1)) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        If mslv_F(dsou_cnt_F - 1) <= 0.0# Then
            max_y = max_y * -1
        Else
            max_y = max_y - 5
        End If
        If min_y = max_y Then max_y = max_y - 5
        Dim min_x As Double
        Dim max_x As Double
        Dim div_y As Double
        Dim div_x As Double
        Dim i As Integer

        min_x = 0.0#
        max_x = 0.0#
        For i = 0 To dsou_cnt_F - 1
            If max_x < ksokudo_F(i) Then max_x = ksokudo_F(i)
        Next
        max_x = Int((max_x + 100) * 0.01) * 100.0#
        div_x = c_width / (max_x - min_x)
        div_y = c_height / (min_y - max_y)

        Dim y As Integer
        For y = (min_y - 5) To (max_y + 5) Step -5
            x0 = min_x * div_x
            x1 = max_x * div_x
            y0 = (min_y - y) * div_y
            y1 = (min_y - y) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
        Next
        Dim i_x As Integer
        Dim d_step As Integer
        If max_x <= 100 Then
            d_step = 25
        ElseIf max_x <= 200 Then
            d_step = 50
        ElseIf max_x <= 400 Then
            d_step = 100
        ElseIf max_x <= 500 Then
            d_step = 125
        ElseIf max_x <= 600 Then
            d_step = 200
        ElseIf max_x <= 700 Then
            d_step = 175
        ElseIf max_x <= 800 Then
            d_step = 200
        Else
            d_step = max_x * 0.5
        End If
        For i_x = min_x + d_step To max_x - d_step Step d_step
            x0 = i_x * div_x
            x1 = i_x * div_x
            y0 = (min_y - min_y) * div_y
            y1 = (min_y - max_y) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
        Next

        Dim pBrush As New SolidBrush(Color.Blue)
        myPen.Color = Color.Black

        ' Covers every level: segments join 0..n-1, so the final marker lands on the last level.
        ' With a single level the loop is skipped.
        For i = 0 To dsou_cnt_F - 2
            x0 = ksokudo_F(i) * div_x
            x1 = ksokudo_F(i + 1) * div_x
            y0 = (min_y - mslv_F(i)) * div_y
            y1 = (min_y - mslv_F(i + 1)) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
            g.FillEllipse(pBrush, x0 - 4, y0 - 4, 8, 8)
            g.DrawEllipse(Pens.Black, x0 - 4, y0 - 4, 8, 8)
        Next
        g.FillEllipse(pBrush, x1 - 4, y1 - 4, 8, 8)
        g.DrawEllipse(Pens.Black, x1 - 4, y1 - 4, 8, 8)

        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        Me.Pic_絶対加速度.Refresh()

    End Sub
    ''' <summary>
    ''' Relative-displacement profile over all levels, drawn with the same frame, elevation scale
    ''' and marker style as the acceleration profile.
    ''' </summary>
    Private Sub myPainting_相対変位(g As Graphics)
        Dim x0 As Integer
        Dim x1 As Integer
        Dim y0 As Integer
        Dim y1 As Integer

        Dim myPen As New Pen(Color.LightGray)
        g.Clear(Color.White)

        Dim c_width As Double
        Dim c_height As Double

        c_width = 138
        c_height = 420
        myPen.Color = Color.Black
        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)
        myPen.Color = Color.LightGray

        If dcnt_F.ds <= 0 Then Exit Sub
        Dim min_y As Integer
        Dim max_y As Integer

        min_y = Int((mslv_F(0) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        max_y = Int((Math.Abs(mslv_F(dsou_cnt_F - 1)) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        If mslv_F(dsou_cnt_F - 1) <= 0.0# Then
            max_y = max_y * -1
        Else
            max_y = max_y - 5
        End If
        If min_y = max_y Then max_y = max_y - 5
        Dim min_x As Double
        Dim max_x As Double
        Dim div_y As Double
        Dim div_x As Double
        Dim i As Integer

        min_x = 0.0#
        max_x = 0.0#
        For i = 0 To dsou_cnt_F - 1
            If max_x < sheni_F(i) Then max_x = sheni_F(i)
        Next
        ' Rounds up to the next multiple of 5 strictly above the peak: 3.2 gives Int(1.64)*10*0.5
        ' = 5, and 5.0 gives 10. The result is never below 5.
        max_x = Int((max_x * 2.0# + 10) * 0.1) * 10.0# * 0.5#
        div_x = c_width / (max_x - min_x)
        div_y = c_height / (min_y - max_y)

        Dim y As Integer
        For y = (min_y - 5) To (max_y + 5) Step -5
            x0 = min_x * div_x
            x1 = max_x * div_x
            y0 = (min_y - y) * div_y
            y1 = (min_y - y) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
        Next
        Dim i_x As Integer
        Dim d_step As Integer
        ' Spacing steps of 1, 2, 5 and 10 give a few divisions for small ranges; above 40 the step
        ' is half the maximum converted to Integer.
        If max_x <= 5 Then
            d_step = 1
        ElseIf max_x <= 10 Then
            d_step = 2
        ElseIf max_x <= 20 Then
            d_step = 5
        ElseIf max_x <= 40 Then
            d_step = 10
        Else
            d_step = max_x * 0.5
        End If
        For i_x = min_x + d_step To max_x - d_step Step d_step
            x0 = i_x * div_x
            x1 = i_x * div_x
            y0 = (min_y - min_y) * div_y
            y1 = (min_y - max_y) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
        Next

        Dim pBrush As New SolidBrush(Color.Blue)
        myPen.Color = Color.Black

        For i = 0 To dsou_cnt_F - 2
            x0 = sheni_F(i) * div_x
            x1 = sheni_F(i + 1) * div_x
            y0 = (min_y - mslv_F(i)) * div_y
            y1 = (min_y - mslv_F(i + 1)) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
            g.FillEllipse(pBrush, x0 - 4, y0 - 4, 8, 8)
            g.DrawEllipse(Pens.Black, x0 - 4, y0 - 4, 8, 8)
        Next
        g.FillEllipse(pBrush, x1 - 4, y1 - 4, 8, 8)
        g.DrawEllipse(Pens.Black, x1 - 4, y1 - 4, 8, 8)

        g.DrawLine(myPen, 0, 0, 137, 0)
        g.DrawLine(myPen, 137, 0, 137, 419)
        g.DrawLine(myPen, 137, 419, 0, 419)
        g.DrawLine(myPen, 0, 419, 0, 0)

        Me.Pic_相対変位.Refresh()

    End Sub
    ''' <summary>
    ''' Mirrors the displacement plot's scale computation to place elevation and value labels on the
    ''' axis canvas.
    ''' </summary>
    Private Sub myPainting_相対変位軸値(g As Graphics)
        Dim myPen As New Pen(Color.Black)
        Dim c_width As Double
        Dim c_height As Double
        c_width = 138
        c_height = 420
        Dim min_x As Double
        Dim max_x As Double
        Dim div_y As Double
        Dim div_x As Double
        Dim MyFont As New Font("ＭＳ ゴシック", 9)
        If dcnt_F.ds <= 0 Then Exit Sub
        Dim min_y As Integer
        Dim max_y As Integer

        min_y = Int((mslv_F(0) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        max_y = Int((Math.Abs(mslv_F(dsou_cnt_F - 1)) * 2.0# + 9.999) * 0.1) * 10.0# * 0.5
        If mslv_F(dsou_cnt_F - 1) <= 0.0# Then
            max_y = max_y * -1
        Else
            max_y = max_y - 5
        End If
        If min_y = max_y Then max_y = max_y - 5

        Dim i As Integer
        min_x = 0.0#
        max_x = 0.0#
        For i = 0 To dsou_cnt_F - 1
            If max_x < sheni_F(i) Then max_x = sheni_F(i)
        Next

        max_x = Int((max_x * 2.0# + 10) * 0.1) * 10.0# * 0.5#

        div_x = c_width / (max_x - min_x)
        div_y = c_height / (min_y - max_y)

        Dim x0 As Integer
        Dim x1 As Integer

        Dim y0 As Integer
        Dim y1 As Integer
        Dim y As Integer
        Dim y_text As String = ""
        y_text = ""


        For y = min_y To max_y Step -5
            x0 = min_x * div_x
            x1 = max_x * div_x

            y0 = (min_y - y) * div_y
            y1 = (min_y - y) * div_y
            y_text = Space(5 - Len(y.ToString)) & y.ToString

            g.DrawString(y_text, MyFont, Brushes.Black, x0 + 10, y0 + 18)
        Next

        Dim d_step As Integer
        If max_x <= 5 Then
            d_step = 1
        ElseIf max_x <= 10 Then
            d_step = 2
        ElseIf max_x <= 20 Then
            d_step = 5
        ElseIf max_x <= 40 Then
            d_step = 10
        Else
            d_step = max_x * 0.5
        End If

        For i = min_x To max_x Step d_step
            x0 = i * div_x
            x1 = i * div_x

            y0 = (min_y - min_y) * div_y
            y1 = (min_y - max_y) * div_y
            y_text = Space(5 - Len(i.ToString)) & i.ToString
            g.DrawString(y_text, MyFont, Brushes.Black, x0 + 23, y0 + 5)
        Next
        Me.Pic_相対変位軸値.Refresh()
    End Sub

    ''' <summary>
    ''' Draws the log-log spectrum. The horizontal axis runs from 0.1 to max_x (from Txt_0507) over
    ''' 380 pixels, and the vertical axis from 0.1 to max_y (from Txt_0506) over 378 pixels with the
    ''' maximum at the top. A limit at or below 0.1, including empty or non-numeric text, falls back
    ''' to 10 or 1000.
    ''' </summary>
    Private Sub myPainting_出力フーリエスペクトル(g As Graphics)
        g.Clear(Color.White)
        Pic_出力フーリエスペクトル.Refresh()
        Dim i As Integer
        Dim j As Integer
        Dim pit As Double
        Dim pit1 As Double
        Dim dat As Double
        Dim dat1 As Double
        Dim c_height As Double
        c_height = 380
        Dim c_width As Double
        c_width = 378
        Dim div_x As Double
        Dim div_y As Double
        Dim x0 As Integer
        Dim y0 As Integer
        Dim x1 As Integer
        Dim y1 As Integer

        Dim min_x As Double = 0.1
        Dim max_x As Double
        max_x = Val(Txt_0507.Text)
        Dim min_y As Double = 0.1
        Dim max_y As Double
        max_y = Val(Txt_0506.Text)

        If min_x >= max_x Then max_x = 10
        If min_y >= max_y Then max_y = 1000

        Dim myPen As New Pen(Color.LightGray)
        ' Pixels per decade: with max_x = 10 the span is two decades, so each gets 190 pixels. A
        ' value v maps to 380 - (Log10(max_x) - Log10(v))*div_x, which puts max_x at 380 and 0.1
        ' at 0.
        div_x = c_height / (Math.Log10(max_x) - Math.Log10(min_x))
        ' For each decade start 10^i inside the range, draws nine light lines at 2, 3 through 10
        ' times it. pit1 is advanced before drawing, so a decade start is covered by the previous
        ' decade's last line. Lines above max_x fall past the 380-pixel span.
        For i = -6 To 4 Step 1
            pit = 10 ^ i
            If pit < min_x Then GoTo continu1
            If pit > max_x Then GoTo continu1
            pit1 = pit
            y1 = c_width
            For j = 1 To 9 Step 1
                pit1 = pit1 + pit
                x1 = c_height - (Math.Log10(max_x) - Math.Log10(pit1)) * div_x
                g.DrawLine(myPen, x1, 0, x1, y1)
            Next
continu1:
        Next

        div_y = c_width / (Math.Log10(max_y) - Math.Log10(min_y))

        For i = -6 To 4 Step 1
            dat = 10 ^ i
            If dat < min_y Then GoTo continu5
            If dat > max_y Then GoTo continu5
            x1 = c_height
            dat1 = dat
            For j = 1 To 9 Step 1
                dat1 = dat1 + dat
                y1 = (Math.Log10(max_y) - Math.Log10(dat1)) * div_y
                g.DrawLine(myPen, 0, y1, x1, y1)
            Next
continu5:
        Next

        myPen.Color = Color.Black

        g.DrawLine(myPen, 0, 0, 0, 377)
        g.DrawLine(myPen, 0, 0, 379, 0)
        g.DrawLine(myPen, 0, 377, 379, 377)
        g.DrawLine(myPen, 379, 0, 379, 377)
        Me.Pic_出力フーリエスペクトル.Refresh()

        ' With no spectrum points only the grid and frame remain. Otherwise consecutive (pit, dat)
        ' pairs are joined by straight segments using the same log mapping as the grid.
        If dafs_F.cnt = 0 Then Exit Sub
        x0 = c_height - (Math.Log10(max_x) - Math.Log10(dafs_F.pit(0))) * div_x
        y0 = (Math.Log10(max_y) - Math.Log10(dafs_F.dat(0))) * div_y
        For i = 1 To dafs_F.cnt - 1 Step 1
            x1 = c_height - (Math.Log10(max_x) - Math.Log10(dafs_F.pit(i))) * div_x
            y1 = (Math.Log10(max_y) - Math.Log10(dafs_F.dat(i))) * div_y
            g.DrawLine(myPen, x0, y0, x1, y1)
            x0 = x1
            y0 = y1
        Next
        Me.Pic_出力フーリエスペクトル.Refresh()

    End Sub

    ''' <summary>
    ''' Writes a label at each decade inside the limits, recomputing them from the text boxes
    ''' exactly as the plot does so both canvases stay in step.
    ''' </summary>
    Private Sub myPainting_出力フーリエスペクトル軸値(g As Graphics)

        g.Clear(SystemColors.Control)
        Pic_出力フーリエスペクトル軸値.Refresh()
        Dim i As Integer
        Dim pit As Double
        Dim pit1 As Double
        Dim dat As Double
        Dim dat1 As Double
        Dim c_height As Double
        c_height = 380
        Dim c_width As Double
        c_width = 378
        Dim div_x As Double
        Dim div_y As Double
        Dim x1 As Integer
        Dim y1 As Integer
        Dim min_x As Double = 0.1
        Dim max_x As Double
        max_x = Val(Txt_0507.Text)
        Dim min_y As Double = 0.1
        Dim max_y As Double
        max_y = Val(Txt_0506.Text)

        If min_x >= max_x Then max_x = 10
        If min_y >= max_y Then max_y = 1000

        Dim myPen As New Pen(Color.Black)
        Dim MyFont As New Font("ＭＳ ゴシック", 9)
        div_x = c_height / (Math.Log10(max_x) - Math.Log10(min_x))
        For i = -6 To 4 Step 1
            pit = 10 ^ i
            If pit < min_x Then GoTo continu3
            If pit > max_x Then GoTo continu3
            pit1 = pit
            y1 = c_width
            x1 = c_height - (Math.Log10(max_x) - Math.Log10(pit1)) * div_x
            Dim s As String
            s = pit.ToString
            Dim k As Integer
            ' Shifts the label left by about 3.6 pixels for each character beyond the first,
            ' roughly centring it under its grid line: "0.1" moves 7 pixels and "10" moves 4.
            k = ((Len(s) - 1) * 9) * 0.4
            g.DrawString(pit.ToString, MyFont, Brushes.Black, x1 + 57 - k, y1 + 17)
continu3:
        Next
        div_y = c_width / (Math.Log10(max_y) - Math.Log10(min_y))

        For i = -6 To 4 Step 1
            dat = 10 ^ i
            If dat < min_y Then GoTo continu4
            If dat > max_y Then GoTo continu4

            x1 = c_height
            dat1 = dat
            y1 = (Math.Log10(max_y) - Math.Log10(dat1)) * div_y
            Dim s As String
            ' Left-pads to six characters so the vertical labels, drawn from x = 18, line up.
            s = Space(6 - Len(dat.ToString)) & dat.ToString
            g.DrawString(s.ToString, MyFont, Brushes.Black, 18, y1 + 4)
continu4:
        Next
        g.DrawString("振動数（Hz）", MyFont, Brushes.Black, 230, 410)
        Me.Pic_出力フーリエスペクトル軸値.Refresh()
    End Sub

    ''' <summary>
    ''' Plots the output time history in twav_F. As a side effect it stores the signed peak and the
    ''' time of that peak back into twav_F.max_wav and max_tim, which its captions then print.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴(g As Graphics)
        Dim i As Integer
        Dim x1 As Double
        Dim y1 As Double

        Dim div_y As Double
        Dim div_x As Double
        Dim j As Long
        Dim x1_2_i As Integer
        Dim x2_2_i As Integer
        Dim y1_2_i As Integer
        Dim y2_2_i As Integer

        Dim myPen As New Pen(Color.Black)
        Dim MyFont As New Font("ＭＳ ゴシック", 9)

        g.Clear(Color.White)
        ' Refreshing right after clearing shows a blank chart even when the method exits early.
        Pic_加速度時刻歴.Refresh()
        If twav_F.ws <= 1 Then Exit Sub

        Dim W1 As Double
        W1 = 0.0#
        ' Peak time is taken as (i+1) times the sample interval, so the first sample counts as one
        ' interval in.
        For i = 0 To twav_F.ws - 1
            If W1 < Math.Abs(twav_F.dat(i)) Then
                W1 = Math.Abs(twav_F.dat(i))
                twav_F.max_wav = twav_F.dat(i)
                twav_F.max_tim = (i + 1) * twav_F.tim
            End If
        Next


        Dim d_max As Double

        d_max = 0.0#
        ' The vertical range is the smallest multiple of 100 strictly above the peak, so 345.6
        ' gives 400. From 2000 up it switches to multiples of 1000, so 2500 gives 3000.
        For i = 0 To 10000 Step 100
            If i * 1.0# > W1 Then
                d_max = i * 1.0#
                Exit For
            End If
        Next
        If W1 >= 2000.0# Then
            For i = 0 To 10000 Step 1000
                If i * 1.0# > W1 Then
                    d_max = i * 1.0#
                    Exit For
                End If
            Next
        End If

        j = 0
        ' The time span is the smallest multiple of 10 seconds not below the whole-second
        ' duration: 2000 samples at 0.01 s give 20, and 20.5 s also gives 20. Under 1 s or over
        ' 3600 s, j stays 0 and nothing is drawn.
        For i = 0 To 3600 Step 10
            If Int(twav_F.ws * twav_F.tim) <= i Then
                j = i
                Exit For
            End If
        Next

        ' This exit also keeps div_x below from dividing by zero.
        If j = 0 Then Exit Sub


        x1 = 5
        y1 = 120

        lbl_title.Text = "FLIP解析出力波形"
        ' 680 pixels cover the span and 115 pixels the range above the baseline y = 120. With 20 s
        ' and 400 gal that is 34 px per second and 0.2875 px per gal, so 345.6 gal sits 99 px
        ' above the baseline.
        div_x = 680.0 / j
        div_y = 115.0 / d_max

        myPen.Color = Color.Black
        For i = 0 To twav_F.ws - 2
            x1_2_i = x1 + div_x * (i * twav_F.tim)
            x2_2_i = x1 + div_x * ((i + 1) * twav_F.tim)
            y1_2_i = y1 - div_y * twav_F.dat(i) * 1.0#
            y2_2_i = y1 - div_y * twav_F.dat(i + 1) * 1.0#
            g.DrawLine(myPen, x1_2_i, y1_2_i, x2_2_i, y2_2_i)
        Next

        ' Captions at x = 550 show the peak found above and its time with two decimals.
        g.DrawString("最大加速度 " & Format(twav_F.max_wav, "####0.00") & "gal", MyFont, Brushes.Black, 550, 10.0)
        g.DrawString("      時間 " & Format(twav_F.max_tim, "####0.00") & "sec", MyFont, Brushes.Black, 550, 24.0)
        Pic_加速度時刻歴.Refresh()

    End Sub

    ''' <summary>
    ''' Draws the time and acceleration scales on the grey axis canvas, using the same range rules
    ''' as the plot so the two overlay when OK combines them.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴軸値(g As Graphics) '加速度時刻歴軸値
        Dim i As Integer
        Dim x1 As Integer
        Dim x2 As Integer
        Dim y1 As Integer
        Dim y2 As Integer

        Dim div_y As Double
        Dim div_x As Double

        Dim j As Long

        Dim myPen As New Pen(Color.Black)
        Dim c_height As Double
        Dim c_width As Double
        Dim temp As Integer

        g.Clear(Color.Gainsboro)
        g.DrawLine(myPen, 0, 0, 775, 0)
        g.DrawLine(myPen, 775, 0, 775, 309)
        g.DrawLine(myPen, 775, 309, 0, 309)
        g.DrawLine(myPen, 0, 309, 0, 0)

        ' Refreshing right after clearing shows the empty frame even when the method exits early.
        Pic_加速度時刻歴軸値.Refresh()

        If twav_F.ws <= 1 Then Exit Sub

        Dim W2 As Double
        temp = 0

        ' The peak magnitude is held as an Integer, so each value is rounded before the range
        ' search below.
        For i = 0 To twav_F.ws - 1
            If temp < Math.Abs(twav_F.dat(i)) Then temp = Math.Abs(twav_F.dat(i))
        Next

        W2 = 0.0#
        For i = 0 To 10000 Step 100
            If i * 1.0# > temp Then
                W2 = i * 1.0#
                Exit For
            End If
        Next
        If temp >= 2000 Then
            For i = 0 To 10000 Step 1000
                If i * 1.0# > temp Then
                    W2 = i * 1.0#
                    Exit For
                End If
            Next
        End If

        j = 0
        For i = 0 To 3600 Step 10
            If Int(twav_F.ws * twav_F.tim) <= i Then
                j = i
                Exit For
            End If
        Next

        ' This is computed before the j = 0 check; the Double division yields infinity rather than
        ' an error, and the exit below stops any drawing.
        div_x = 680.0 / j
        div_y = 115.0 / W2
        c_height = 65
        c_width = 269

        If j = 0 Then Exit Sub
        Dim MyFont2 As New Font("ＭＳ ゴシック", 9)

        'X軸
        g.DrawLine(myPen, 67, 356, 867, 356)


        ' Ticks every 10 seconds, from x = 73 at time 0 to x = 753 at j, matching the plot's
        ' origin after the (68,27) offset.
        For i = 0 To j Step 10
            x1 = 73 + div_x * i
            x2 = 73 + div_x * i
            y1 = c_width
            y2 = c_width + 7
            g.DrawLine(myPen, x1, y1, x2, y2)
            g.DrawString(Space(5 - Len(Format(i, "###0"))) & i.ToString, MyFont2, Brushes.Black, x1 - 26, y2 + 2)
        Next

        g.DrawString("(秒)", MyFont2, Brushes.Black, 745, y2 + 14)

        'Y軸
        Dim step_i As Integer
        ' Tick spacing for the acceleration scale: 50 up to 200, 100 from there to 1999, and 1000
        ' from 2000 on.
        If Int(W2) <= 200 Then
            step_i = 50
        ElseIf Int(W2) <= 400 Then
            step_i = 100
        ElseIf Int(W2) >= 2000 Then
            step_i = 1000
        Else
            step_i = 100
        End If
        ' Upward ticks start from the zero line at y = 147, which is the plot baseline 120 plus
        ' 27; the next loop draws ticks for negative values, so 0 is drawn twice.
        For i = 0 To Int(W2) Step step_i
            x1 = c_height
            x2 = c_height - 7
            y1 = 147 - div_y * i
            y2 = y1
            g.DrawLine(myPen, x1, y1, x2, y2)
            Dim s As String
            s = Space(5 - Len(Format(i, "####0"))) & i.ToString
            g.DrawString(s, MyFont2, Brushes.Black, x2 - 34, y2 - 5)
        Next

        For i = 0 To Int(-W2) Step step_i * -1
            x1 = c_height
            x2 = c_height - 7
            y1 = 147 - div_y * i
            y2 = y1
            g.DrawLine(myPen, x1, y1, x2, y2)
            Dim s As String
            s = Space(5 - Len(Format(i, "####0"))) & i.ToString
            g.DrawString(s, MyFont2, Brushes.Black, x2 - 34, y2 - 5)
        Next
        g.DrawString("(gal)", MyFont2, Brushes.Black, x1 - 35, 13)

        ' The vertical axis spans 147 ± 115, the full plotted range.
        g.DrawLine(myPen, 65, 32, 65, 262)

        g.DrawLine(myPen, 73, 269, 753, 269)

        Pic_加速度時刻歴軸値.Refresh()

    End Sub

 

    ''' <summary>
    ''' Repaints the spectrum and its labels whenever either limit box changes, but only while the
    ''' form is shown.
    ''' </summary>
    Private Sub Txt_0506_TextChanged(sender As Object, e As EventArgs) Handles Txt_0506.TextChanged, Txt_0507.TextChanged
        If Me.Visible Then
            Dim Graf As Graphics
            Graf = Graphics.FromImage(Me.Pic_加速度時刻歴.Image)
            Graf.Dispose()
            '図のクリア
            Graf = Graphics.FromImage(Me.Pic_出力フーリエスペクトル.Image)
            myPainting_出力フーリエスペクトル(Graf)
            Graf.Dispose()
            '軸値を描く
            Graf = Graphics.FromImage(Me.Pic_出力フーリエスペクトル軸値.Image)
            myPainting_出力フーリエスペクトル軸値(Graf)

            Graf.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Plots the input wave from dwav_F with dcnt_F.ws samples. When dwav_F.max_sw is 1, every
    ''' sample is scaled so the peak magnitude becomes dwav_F.max, and the range is chosen from that
    ''' target.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴2(ByVal g As System.Drawing.Graphics)
        Dim i As Integer
        Dim x1 As Double
        Dim y1 As Double

        Dim div_y As Double
        Dim div_x As Double
        Dim j As Long
        Dim x1_2_i As Integer
        Dim x2_2_i As Integer
        Dim y1_2_i As Integer
        Dim y2_2_i As Integer

        Dim myPen As New Pen(Color.Black)
        Dim MyFont As New Font("ＭＳ ゴシック", 9)

        g.Clear(Color.White)
        Pic_加速度時刻歴.Refresh()
        ' With one sample or none there is no segment to draw, so only the cleared background
        ' remains.
        If dcnt_F.ws <= 1 Then Exit Sub

        Dim temp As Integer
        temp = 0
        For i = 0 To dcnt_F.ws - 1
            If temp < Math.Abs(dwav_F.dat(i)) Then temp = Math.Abs(dwav_F.dat(i))
        Next
        Dim scale_w As Double
        scale_w = 1.0#
        '指定波形のとき
        If dwav_F.max_sw = 1 Then
            ' For example, a rounded peak of 250 with a target of 500 gives scale_w = 2 and a 600
            ' range. A peak of 0 leaves the scale at 1.
            If temp <> 0 Then scale_w = dwav_F.max / temp
            temp = dwav_F.max
        End If

        Dim d_max As Double

        For i = 0 To 10000 Step 100
            If i * 1.0# > temp Then
                d_max = i * 1.0#
                Exit For
            End If
        Next

        If temp >= 2000 Then
            For i = 0 To 10000 Step 1000
                If i * 1.0# > temp Then
                    d_max = i * 1.0#
                    Exit For
                End If
            Next
        End If


        j = 0
        For i = 0 To 3600 Step 10
            If Int(dcnt_F.ws * dwav_F.tim) <= i Then
                j = i
                Exit For
            End If
        Next

        If j = 0 Then Exit Sub

        x1 = 5
        y1 = 120
        ' The title and captions come from dwav_F as stored; the peak printed is dwav_F.max_wav,
        ' which this method does not recompute.
        lbl_title.Text = dwav_F.title
        div_x = 680.0 / j
        div_y = 115.0 / d_max

        myPen.Color = Color.Black
        For i = 0 To dcnt_F.ws - 2
            x1_2_i = x1 + div_x * (i * dwav_F.tim)
            x2_2_i = x1 + div_x * ((i + 1) * dwav_F.tim)
            y1_2_i = y1 - div_y * dwav_F.dat(i) * scale_w
            y2_2_i = y1 - div_y * dwav_F.dat(i + 1) * scale_w
            g.DrawLine(myPen, x1_2_i, y1_2_i, x2_2_i, y2_2_i)

        Next
        g.DrawString("最大加速度 " & Format(dwav_F.max_wav, "####0.000") & "gal", MyFont, Brushes.Black, 550, 10.0)
        ' Empty format strings print the time, count and interval in general number form.
        g.DrawString("      時間 " & Format(dwav_F.max_tim, "") & "sec", MyFont, Brushes.Black, 550, 24.0)
        g.DrawString("  データ数 " & Format(dcnt_F.ws, "") & "個", MyFont, Brushes.Black, 550, 38.0)
        g.DrawString("      間隔 " & Format(dwav_F.tim, "") & "sec", MyFont, Brushes.Black, 550, 52.0)
        If dwav_F.max_sw = 1 Then
            Dim s As String
            s = Format(Val(dwav_F.max), "")
            If InStr(1, s, ".") = 0 Or (Len(s) - InStr(1, s, ".")) < 3 Then
                s = Format(Val(dwav_F.max), "0.000")
            End If
            ' The target maximum is printed with a minus sign when max_wav is negative, so it
            ' carries the sign of the original peak.
            If dwav_F.max_wav < 0.0# Then
                g.DrawString("変換最大値 -" & Format(dwav_F.max, "####0.000") & "gal", MyFont, Brushes.Red, 550, 66.0)
            Else
                g.DrawString("変換最大値 " & Format(dwav_F.max, "####0.000") & "gal", MyFont, Brushes.Red, 550, 66.0)
            End If
        End If

        Pic_加速度時刻歴.Refresh()

    End Sub


    ''' <summary>
    ''' Axis canvas for the input wave. It applies the same scale_w target as the plot, so the
    ''' scale's range matches the scaled curve.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴軸値2(ByVal g As System.Drawing.Graphics) '加速度時刻歴軸値
        Dim i As Integer
        Dim x1 As Integer
        Dim x2 As Integer
        Dim y1 As Integer
        Dim y2 As Integer

        Dim div_y As Double
        Dim div_x As Double

        Dim j As Long

        Dim myPen As New Pen(Color.Black)
        Dim c_height As Double
        Dim c_width As Double
        Dim temp As Integer
        Dim W2 As Double

        g.Clear(Color.Gainsboro)
        g.DrawLine(myPen, 0, 0, 775, 0)
        g.DrawLine(myPen, 775, 0, 775, 309)
        g.DrawLine(myPen, 775, 309, 0, 309)
        g.DrawLine(myPen, 0, 309, 0, 0)
        Pic_加速度時刻歴軸値.Refresh()

        If dcnt_F.ws <= 1 Then Exit Sub

        temp = 0
        For i = 0 To dcnt_F.ws - 1
            If temp < Math.Abs(dwav_F.dat(i)) Then temp = Math.Abs(dwav_F.dat(i))
        Next

        Dim scale_w As Double
        scale_w = 1
        '指定波形のとき
        If dwav_F.max_sw = 1 Then
            If temp <> 0 Then scale_w = dwav_F.max / temp
            temp = dwav_F.max
        End If

        W2 = 0.0#
        For i = 0 To 10000 Step 100
            If i * 1.0# > temp Then
                W2 = i * 1.0#
                Exit For
            End If
        Next
        If temp >= 2000 Then
            For i = 0 To 10000 Step 1000
                If i * 1.0# > temp Then
                    W2 = i * 1.0#
                    Exit For
                End If
            Next
        End If

        j = 0
        For i = 0 To 3600 Step 10
            If Int(dcnt_F.ws * dwav_F.tim) <= i Then
                j = i
                Exit For
            End If
        Next

        div_x = 680.0 / j
        div_y = 115.0 / W2
        c_height = 65
        c_width = 269

        If j = 0 Then Exit Sub
        Dim MyFont2 As New Font("ＭＳ ゴシック", 9)

        'X軸
        g.DrawLine(myPen, 67, 356, 867, 356)

        For i = 0 To j Step 10
            x1 = 73 + div_x * i
            x2 = 73 + div_x * i
            y1 = c_width
            y2 = c_width + 7
            g.DrawLine(myPen, x1, y1, x2, y2)
            g.DrawString(Space(5 - Len(Format(i, "###0"))) & i.ToString, MyFont2, Brushes.Black, x1 - 26, y2 + 2)
        Next


        g.DrawString("(秒)", MyFont2, Brushes.Black, 745, y2 + 14)

        'Y軸
        Dim step_i As Integer
        If Int(W2) <= 200 Then
            step_i = 50
        ElseIf Int(W2) <= 400 Then
            step_i = 100
        ElseIf Int(W2) >= 2000 Then
            step_i = 1000
        Else
            step_i = 100
        End If
        For i = 0 To Int(W2) Step step_i
            x1 = c_height
            x2 = c_height - 7
            y1 = 147 - div_y * i
            y2 = y1
            g.DrawLine(myPen, x1, y1, x2, y2)
            Dim s As String
            s = Space(5 - Len(Format(i, "####0"))) & i.ToString
            g.DrawString(s, MyFont2, Brushes.Black, x2 - 34, y2 - 5)
        Next

        For i = 0 To Int(-W2) Step step_i * -1
            x1 = c_height
            x2 = c_height - 7
            y1 = 147 - div_y * i
            y2 = y1
            g.DrawLine(myPen, x1, y1, x2, y2)
            Dim s As String
            s = Space(5 - Len(Format(i, "####0"))) & i.ToString
            g.DrawString(s, MyFont2, Brushes.Black, x2 - 34, y2 - 5)
        Next
        g.DrawString("(gal)", MyFont2, Brushes.Black, x1 - 35, 13)

        g.DrawLine(myPen, 65, 32, 65, 262)
        g.DrawLine(myPen, 73, 269, 753, 269)

        Pic_加速度時刻歴軸値.Refresh()

    End Sub

    ''' <summary>
    ''' The first click after focus arrives selects the whole text so a new limit can be typed over
    ''' it. Later clicks place the caret normally until LostFocus resets the shared Select_Mode
    ''' flag.
    ''' </summary>
    Private Sub Txt_0507_MouseDown(sender As Object, e As MouseEventArgs) Handles Txt_0507.MouseDown, Txt_0506.MouseDown
        Dim tme1 As TextBox
        tme1 = CType(sender, TextBox)

        If Select_Mode = False Then
            tme1.SelectAll()
            Select_Mode = True
        End If
    End Sub

    Private Sub Txt_0507_LostFocus(sender As Object, e As EventArgs) Handles Txt_0507.LostFocus, Txt_0506.LostFocus
        Dim tme1 As TextBox
        tme1 = CType(sender, TextBox)

        Select_Mode = False
    End Sub

    ''' <summary>
    ''' Copies the file wave_ans from DYN_PATH to the name picked in the save dialog. Any error
    ''' jumps to err_nx, which only restores the current directory and shows no message.
    ''' </summary>
    Private Sub Btn_0502_Click(sender As Object, e As EventArgs) Handles Btn_0502.Click
        On Error GoTo err_nx

        SaveFileDialog1.InitialDirectory = ""
        SaveFileDialog1.FileName = "無題.txt"
        SaveFileDialog1.Filter = "波形ﾌｧｲﾙ(*.txt)|*.txt"

        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If
        ' The current directory is reset to DYN_PATH because browsing in the dialog can change it;
        ' the copy itself uses a full source path.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Dim s As String
        s = SaveFileDialog1.FileName

        ' Copies wave_ans from DYN_PATH to the chosen name.
        FileCopy(DYN_PATH & "\wave_ans", s)
        MsgBox(s & "を作成しました", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "確認")
        Exit Sub
err_nx:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

    End Sub
End Class
