' Plots an acceleration time history, an output Fourier spectrum and a filter shape into in-memory
' bitmaps, each paired with a separate axis-label bitmap, and lets the user set the spectrum's
' upper limits. Load creates one bitmap per PictureBox at that box's size and then paints all six,
' so every painting routine relies on PictureBox.Image already being set. The two text boxes carry
' Form1.F_para1 (spectrum amplitude maximum, Txt_0506) and Form1.F_para2 (spectrum frequency
' maximum, Txt_0507), and editing either repaints only the spectrum and its axes. OK pastes each
' plot onto its axis bitmap at fixed offsets, saves three BMP files in DYN_PATH and writes the
' limits back to Form1.
Option Strict Off
Option Explicit On


Partial Public Class Dialog6

    ''' <summary>
    ''' Backing images for the six PictureBoxes, created in Load; the painting routines draw through
    ''' PictureBox.Image, which refers to these bitmaps.
    ''' </summary>
    Dim bmap_加速度時刻歴 As Bitmap
    Dim bmap_加速度時刻歴軸値 As Bitmap
    Dim bmap_出力フーリエスペクトル As Bitmap
    Dim bmap_出力フーリエスペクトル軸値 As Bitmap
    Dim bmap_フィルター形状 As Bitmap
    Dim bmap_フィルター軸値 As Bitmap

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The BMP names saved below are relative paths, so this drive and directory change is what
        ' puts the files in DYN_PATH.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Dim g As Graphics
        ' Draws the spectrum plot into the axis image at (60,12); the axis bitmap itself is
        ' changed in place, so the saved file holds plot, axis labels and axis-name image
        ' together.
        g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        g.DrawImage(Pic_出力フーリエスペクトル.Image, New Point(60, 12))
        g.DrawImage(Pic_出力フーリエスペクトル軸名称.Image, New Point(6, 126))
        Pic_出力フーリエスペクトル軸値.Refresh()
        Pic_出力フーリエスペクトル軸値.Image.Save("加速度フーリエスペクトル2F.BMP", Imaging.ImageFormat.Bmp)
        g.Dispose()
        g = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        ' Offset (68,27) moves the plot's origin (5,120) to (73,147), which is where
        ' myPainting_加速度時刻歴軸値 draws the 0 s tick and the 0 gal tick.
        g.DrawImage(Pic_加速度時刻歴.Image, New Point(68, 27))
        Pic_加速度時刻歴軸値.Refresh()


        Pic_加速度時刻歴軸値.Image.Save("地表面加速度波形2F.BMP", Imaging.ImageFormat.Bmp)
        g.Dispose()
        g = Graphics.FromImage(Pic_フィルター軸値.Image)
        ' Offset (48,6) places the 270×240 filter plot to the right of the amplitude labels drawn
        ' at x 22.
        g.DrawImage(Pic_フィルター形状.Image, New Point(48, 6))
        Pic_フィルター軸値.Refresh()
        Pic_フィルター軸値.Image.Save("フィルター形状F.BMP", Imaging.ImageFormat.Bmp)
        g.Dispose()

        ' Val reads the leading numeric part of the text and gives 0 for non-numeric input; the
        ' value is stored as is, while the spectrum painters fall back to 1000 and 10 when it is
        ' not above 0.1.
        Form1.F_para1 = Val(Txt_0506.Text)
        Form1.F_para2 = Val(Txt_0507.Text)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Closes without saving images or changing Form1.F_para1/F_para2.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'bitmap の設定
        bmap_加速度時刻歴 = New Bitmap(Pic_加速度時刻歴.Size.Width, Pic_加速度時刻歴.Size.Height)
        ' Each bitmap takes its PictureBox's size at load time, while the painters use fixed pixel
        ' sizes such as 270×240 and 380×378, so the designer sizes and those constants have to
        ' agree.
        Pic_加速度時刻歴.Image = bmap_加速度時刻歴
        bmap_加速度時刻歴軸値 = New Bitmap(Pic_加速度時刻歴軸値.Size.Width, Pic_加速度時刻歴軸値.Size.Height)
        Pic_加速度時刻歴軸値.Image = bmap_加速度時刻歴軸値
        bmap_出力フーリエスペクトル = New Bitmap(Pic_出力フーリエスペクトル.Size.Width, Pic_出力フーリエスペクトル.Size.Height)
        Pic_出力フーリエスペクトル.Image = bmap_出力フーリエスペクトル
        bmap_出力フーリエスペクトル軸値 = New Bitmap(Pic_出力フーリエスペクトル軸値.Size.Width, Pic_出力フーリエスペクトル軸値.Size.Height)
        Pic_出力フーリエスペクトル軸値.Image = bmap_出力フーリエスペクトル軸値
        bmap_フィルター形状 = New Bitmap(Pic_フィルター形状.Size.Width, Pic_フィルター形状.Size.Height)
        Pic_フィルター形状.Image = bmap_フィルター形状
        bmap_フィルター軸値 = New Bitmap(Pic_フィルター軸値.Size.Width, Pic_フィルター軸値.Size.Height)
        Pic_フィルター軸値.Image = bmap_フィルター軸値

        Dim g As Graphics

        g = Graphics.FromImage(Pic_加速度時刻歴.Image)
        myPainting_加速度時刻歴(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_加速度時刻歴軸値.Image)
        myPainting_加速度時刻歴軸値(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
        ' Reads its limits from Txt_0506/Txt_0507, which Load fills from Form1 only after all six
        ' images are painted.
        myPainting_出力フーリエスペクトル(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        myPainting_出力フーリエスペクトル軸値(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_フィルター形状.Image)
        myPainting_フィルター形状(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_フィルター軸値.Image)
        myPainting_フィルター軸値(g)

        g.Dispose()

        ' Setting Text raises TextChanged, which repaints the spectrum with these values whenever
        ' the form is visible.
        Txt_0506.Text = Format(Form1.F_para1)
        Txt_0507.Text = Format(Form1.F_para2)

    End Sub

    ''' <summary>
    ''' Draws the filter response read from flt.csv on a log frequency axis from 0.1 to 10 Hz (135
    ''' px per decade across 270 px) and a linear amplitude axis from 0 to lbase over 240 px.
    ''' </summary>
    Private Sub myPainting_フィルター形状(ByVal g As Graphics)
        '-----------------------------------------------------------------
        '   フィルター形状表示
        '-----------------------------------------------------------------
        Dim idt As Integer
        Dim xd, xpcd As Double
        Dim wdt, hgt As Double
        Dim rate_x, rate_y, dwdt As Double
        Dim dhgt As Integer
        Dim i As Integer
        Dim m, n As Integer
        Dim lmin, lmax, lbase As Double

        Dim reader As System.IO.StreamReader
        Dim buf() As String
        Dim f1, a1, f2, a2 As Double
        Dim x1, x2, y1, y2 As Integer

        g.Clear(Color.White)
        Pic_フィルター形状.Refresh()

        wdt = 270
        hgt = 240
        lmin = 0.1
        lmax = 10.0
        lbase = 1.2
        ' With lmin 0.1 and lmax 10 this test never passes.
        If (lmin >= lmax) Then
            lmax = 10.0
        End If
        ' lbase becomes the amplitude top: 1.2 unless dfil_F.base reaches 1.1 and dfil_F.tp is
        ' nonzero, in which case it is base rounded up to the next 0.5, e.g. base 1.7 →
        ' Ceiling(3.4)=4 → 2.0, base 1.2 → 1.5.
        If (dfil_F.base >= lbase - 0.1) Then
            ' ※※ dfil_F.base が 浮動小数であるため, 誤差を考慮して Base の判断を行う...
            '
            If dfil_F.tp = 0 Then '**** 2014/03/04 加速度調節
                lbase = 1.2
            Else
                lbase = Math.Ceiling(dfil_F.base / 0.5) * 0.5
            End If
        End If

        Dim MyPen As Pen = New Pen(Color.LightGray)
        ' Pixel x for frequency f is wdt − (log10 lmax − log10 f)·rate_x, so f=10 maps to 270, f=1
        ' to 135 and f=0.1 to 0.
        rate_x = wdt / (Math.Log10(lmax) - Math.Log10(lmin))

        ' Scans decades 10^-6 to 10^4 and, for each decade start inside the range, draws lines at
        ' 2·xd through 10·xd; the 10 Hz decade's lines fall right of 270 px and land outside the
        ' image.
        i = -6
        Do
            xd = 10 ^ i
            If xd >= lmin AndAlso xd <= lmax Then
                xpcd = xd
                dwdt = wdt
                dhgt = hgt
                For j As Integer = 1 To 9
                    xpcd = xpcd + xd
                    idt = CInt(wdt - (Math.Log10(lmax) - Math.Log10(xpcd)) * rate_x)
                    g.DrawLine(MyPen, idt, 0, idt, dhgt) '縦線
                Next
            End If
            i = i + 1
        Loop Until i > 4

        rate_y = hgt / lbase

        ' m counts tenths up to lbase and stepping by 5 gives one line every 0.5; with lbase 1.2,
        ' m=12 gives lines for 0, 0.5 and 1.0 at y 240, 140 and 40, since rate_y is 200.
        m = CInt(lbase * 10)
        For i = 0 To m Step 5
            idt = CInt(wdt)
            dhgt = CInt((lbase - i * 0.1) * rate_y)
            g.DrawLine(MyPen, 0, dhgt, idt, dhgt) '横線
        Next

        Pic_フィルター形状.Refresh()

        MyPen.Color = Color.RoyalBlue

        Dim path As String = "flt.csv"
        ' flt.csv is opened from the current directory as Shift_JIS, and each row is read as
        ' frequency,amplitude through Val, so extra columns are ignored.
        reader = My.Computer.FileSystem.OpenTextFileReader(path, System.Text.Encoding.GetEncoding("shift_jis"))
        Try
        ' The first row only sets the starting point; each later row draws a segment from the
        ' previous point, so a one-row file draws no curve.
        Dim line As String = reader.ReadLine()
        buf = line.Split(",")
        f1 = Val(buf(0))
        a1 = Val(buf(1))
        Do While Not reader.EndOfStream
            Dim line2 As String = reader.ReadLine()
            buf = line2.Split(",")
            f2 = Val(buf(0))
            a2 = Val(buf(1))
            ' Drawing stops at the first row above 10 Hz, the right edge of the axis, and rows
            ' after it are not drawn even if their frequency is lower.
            If (f2 > 10) Then Exit Do
            x1 = CInt(wdt - (Math.Log10(lmax) - Math.Log10(f1)) * rate_x)
            x2 = CInt(wdt - (Math.Log10(lmax) - Math.Log10(f2)) * rate_x)
            ' y is measured down from the top, so amplitude lbase sits at y 0 and amplitude 0 at y
            ' 240.
            y1 = CInt((lbase - a1) * rate_y)
            y2 = CInt((lbase - a2) * rate_y)
            g.DrawLine(MyPen, x1, y1, x2, y2)
            f1 = f2
            a1 = a2
        Loop
        Finally
        ' Finally closes the file even when a row fails to parse.
        reader.Close()
        End Try

        MyPen.Color = Color.Black
        ' The black frame is drawn last so it stays on top of the grid and the curve.
        g.DrawLine(MyPen, 0, 0, 0, 239)
        g.DrawLine(MyPen, 0, 0, 269, 0)
        g.DrawLine(MyPen, 0, 239, 269, 239)
        g.DrawLine(MyPen, 269, 0, 269, 239)
        Pic_フィルター形状.Refresh()

    End Sub

    ''' <summary>
    ''' Writes the labels for myPainting_フィルター形状 on a Control-coloured image, recomputing lbase and
    ''' rate_x with the same rules so that the labels line up with the grid.
    ''' </summary>
    Private Sub myPainting_フィルター軸値(ByVal g As Graphics)
        '-----------------------------------------------------------------
        '   フィルター軸目盛、軸値
        '-----------------------------------------------------------------
        Dim ilen As Integer
        Dim idt As Integer
        Dim dhgt As Integer
        Dim xd, xd2 As Double
        Dim wdt, hgt As Double
        Dim rate_x, rate_y As Double
        Dim i As Integer
        Dim m As Integer
        Dim lmin, lmax As Double
        Dim lbase As Double

        g.Clear(SystemColors.Control)
        Pic_フィルター軸値.Refresh()

        wdt = 270
        hgt = 240
        lmin = 0.1
        lmax = 10.0
        lbase = 1.2
        If (lmin >= lmax) Then
            lmax = 10.0
        End If
        ' Same lbase rule as the filter plot; if the two ever differ, the labels no longer match
        ' the grid lines.
        If (dfil_F.base >= lbase - 0.1) Then
            ' ※※ dfil_F.base が 浮動小数であるため, 誤差を考慮して Base の判断を行う...
            '
            If dfil_F.tp = 0 Then '**** 2014/03/04 加速度調節
                lbase = 1.2
            Else
                lbase = Math.Ceiling(dfil_F.base / 0.5) * 0.5
            End If
        End If

        Dim MyPen As Pen = New Pen(Color.Black)
        Dim font1 As New System.Drawing.Font("ＭＳ ゴシック", 9)

        rate_x = wdt / (Math.Log10(lmax) - Math.Log10(lmin))

        Dim s As String
        i = -6
        Do
            xd = 10 ^ i
            If xd >= lmin AndAlso xd <= lmax Then
                xd2 = xd
                dhgt = hgt
                idt = CInt(wdt - (Math.Log10(lmax) - Math.Log10(xd2)) * rate_x)
                s = xd2.ToString
                ' ilen shifts longer labels left to roughly centre them: "0.1" gives (3−1)·9·0.4 =
                ' 7.2 → 7 px, "1" gives 0 and "10" gives 4.
                ilen = CInt((Len(s) - 1) * 9 * 0.4)
                ' The +45 and +12 offsets place labels relative to where the plot is pasted in
                ' OK_Button_Click; e.g. 10 Hz at idt 270 is drawn at x 311, y 252.
                g.DrawString(xd2.ToString, font1, Brushes.Black, idt + 45 - ilen, dhgt + 12)
            End If
            i = i + 1
        Loop Until i > 4

        rate_y = hgt / lbase

        m = CInt(lbase * 10)
        ' Labels every 0.5 from 0.0, at the same heights as the filter plot's horizontal lines.
        For i = 0 To m Step 5
            xd2 = i * 0.1
            dhgt = CInt((lbase - i * 0.1) * rate_y)
            s = Format(xd2, "0.0")
            ' x 22 keeps the labels left of the plot, which is pasted at x 48.
            g.DrawString(s, font1, Brushes.Black, 22, dhgt)
        Next

        g.DrawString("HZ", font1, Brushes.Black, 178, 265)

        Pic_フィルター軸値.Refresh()

    End Sub

    ''' <summary>
    ''' Plots dafs_F.dat and dafs_F.dat2 against dafs_F.pit on log–log axes, frequency from 0.1 to
    ''' the Txt_0507 value and amplitude from 0.1 to the Txt_0506 value, inside 380×378 px.
    ''' </summary>
    Private Sub myPainting_出力フーリエスペクトル(ByVal g As Graphics)
        '-----------------------------------------------------------------
        '   出力フーリエスペクトル表示
        '-----------------------------------------------------------------
        Dim idt As Integer
        Dim xd, yd, xpcd, ypcd As Double
        Dim wdt, hgt, dwdt As Double
        Dim dhgt As Integer
        Dim rate_x, rate_y As Double
        Dim i As Integer
        Dim m, n As Integer
        Dim lmin, lmax, lbase As Double
        Dim gmin, gmax, gbase As Double

        g.Clear(Color.White)
        Pic_出力フーリエスペクトル.Refresh()

        wdt = 380
        hgt = 378
        lmin = 0.1
        lmax = Val(Txt_0507.Text)
        gmin = 0.1
        gmax = Val(Txt_0506.Text)
        ' A limit not above 0.1, including the 0 that Val gives for blank or non-numeric text,
        ' falls back to 10 Hz or 1000, which also keeps the log spans used as divisors below
        ' positive.
        If (lmin >= lmax) Then
            lmax = 10.0
        End If
        If (gmin >= gmax) Then
            gmax = 1000
        End If

        Dim MyPen As Pen = New Pen(Color.LightGray)
        ' With lmax 10 the span is two decades of 190 px each; with lmax 20 it is about 2.30
        ' decades of 165 px each.
        rate_x = wdt / (Math.Log10(lmax) - Math.Log10(lmin))

        i = -6
        Do
            xd = 10 ^ i
            If xd >= lmin AndAlso xd <= lmax Then
                xpcd = xd
                dwdt = wdt
                dhgt = hgt
                For j As Integer = 1 To 9
                    xpcd = xpcd + xd
                    idt = CInt(wdt - (Math.Log10(lmax) - Math.Log10(xpcd)) * rate_x)
                    g.DrawLine(MyPen, idt, 0, idt, dhgt) '縦線
                Next
            End If
            i = i + 1
        Loop Until i > 4

        ' Amplitude uses the same log mapping from the top, y = (log10 gmax − log10 v)·rate_y;
        ' with gmax 1000 each decade is 94.5 px and v=1 sits at y 283.5 → 284.
        rate_y = hgt / (Math.Log10(gmax) - Math.Log10(gmin))

        i = -6
        Do
            xd = 10 ^ i
            If xd >= gmin AndAlso xd <= gmax Then
                idt = CInt(wdt)
                ypcd = xd
                For j As Integer = 1 To 9
                    ypcd = ypcd + xd
                    dhgt = CInt((Math.Log10(gmax) - Math.Log10(ypcd)) * rate_y)
                    g.DrawLine(MyPen, 0, dhgt, idt, dhgt) '横線
                Next
            End If
            i = i + 1
        Loop Until i > 4

        MyPen.Color = Color.Black
        g.DrawLine(MyPen, 0, 0, 0, 377)
        g.DrawLine(MyPen, 0, 0, 379, 0)
        g.DrawLine(MyPen, 0, 377, 379, 377)
        g.DrawLine(MyPen, 379, 0, 379, 377)
        Pic_出力フーリエスペクトル.Refresh()

        '
        '   加速度のフーリエスペクトルの描画
        '   黒が原波、赤が鉛直方向
        '
        Dim x1, x2, y1, y2 As Integer

        ' A cnt of 0 leaves only the grid; otherwise each series is drawn as a polyline over
        ' points 0 to cnt−1, so pit, dat and dat2 need at least cnt entries.
        If dafs_F.cnt <> 0 Then
            ' QBColor 8 and 12 pick the gray and light-red entries of the classic 16-colour
            ' palette, used for dat and dat2 respectively.
            MyPen.Color = ColorTranslator.FromOle(QBColor(8))
            x1 = CInt(wdt - (Math.Log10(lmax) - Math.Log10(dafs_F.pit(0))) * rate_x)
            y1 = CInt((Math.Log10(gmax) - Math.Log10(dafs_F.dat(0))) * rate_y)
            For i = 1 To dafs_F.cnt - 1
                x2 = CInt(wdt - (Math.Log10(lmax) - Math.Log10(dafs_F.pit(i))) * rate_x)
                y2 = CInt((Math.Log10(gmax) - Math.Log10(dafs_F.dat(i))) * rate_y)
                g.DrawLine(MyPen, x1, y1, x2, y2)
                x1 = x2
                y1 = y2
            Next

            MyPen.Color = ColorTranslator.FromOle(QBColor(12))
            x1 = CInt(wdt - (Math.Log10(lmax) - Math.Log10(dafs_F.pit(0))) * rate_x)
            y1 = CInt((Math.Log10(gmax) - Math.Log10(dafs_F.dat2(0))) * rate_y)
            For i = 1 To dafs_F.cnt - 1
                x2 = CInt(wdt - (Math.Log10(lmax) - Math.Log10(dafs_F.pit(i))) * rate_x)
                y2 = CInt((Math.Log10(gmax) - Math.Log10(dafs_F.dat2(i))) * rate_y)
                g.DrawLine(MyPen, x1, y1, x2, y2)
                x1 = x2
                y1 = y2
            Next
            Pic_出力フーリエスペクトル.Refresh()
        End If
        MyPen.Dispose()

    End Sub

    ''' <summary>
    ''' Axis labels for the spectrum, using the same lmax/gmax fallback rules so they match the grid
    ''' of myPainting_出力フーリエスペクトル.
    ''' </summary>
    Private Sub myPainting_出力フーリエスペクトル軸値(ByVal g As Graphics)
        '-----------------------------------------------------------------
        '   出力フーリエスペクトル軸目盛、軸値
        '-----------------------------------------------------------------
        Dim ilen As Integer
        Dim idt As Integer
        Dim dhgt As Integer
        Dim xd, xd2, yd, yd2 As Double
        Dim wdt, hgt As Double
        Dim rate_x, rate_y As Double
        Dim i As Integer
        Dim m, n As Integer
        Dim lmin, lmax As Double
        Dim gmin, gmax As Double

        g.Clear(SystemColors.Control)
        Pic_出力フーリエスペクトル軸値.Refresh()

        wdt = 380
        hgt = 378
        lmin = 0.1
        lmax = Val(Txt_0507.Text)
        gmin = 0.1
        gmax = Val(Txt_0506.Text)
        If (lmin >= lmax) Then
            lmax = 10.0
        End If
        If (gmin >= gmax) Then
            gmax = 1000
        End If

        Dim MyPen As Pen = New Pen(Color.Black)
        Dim font1 As New System.Drawing.Font("ＭＳ ゴシック", 9)

        rate_x = wdt / (Math.Log10(lmax) - Math.Log10(lmin))

        Dim s As String
        i = -6
        Do
            xd = 10 ^ i
            If xd >= lmin AndAlso xd <= lmax Then
                xd2 = xd
                dhgt = hgt
                idt = CInt(wdt - (Math.Log10(lmax) - Math.Log10(xd2)) * rate_x)
                s = xd2.ToString
                ilen = CInt((Len(s) - 1) * 9 * 0.4)
                ' Offsets +57 and +17 position the labels for the plot pasted at (60,12); e.g. 1
                ' Hz with lmax 10 gives idt 190 and is drawn at x 247, y 395.
                g.DrawString(xd2.ToString, font1, Brushes.Black, idt + 57 - ilen, dhgt + 17)
            End If
            i = i + 1
        Loop Until i > 4

        rate_y = hgt / (Math.Log10(gmax) - Math.Log10(gmin))

        i = -6
        Do
            yd = 10 ^ i
            If yd >= gmin AndAlso yd <= gmax Then
                idt = CInt(wdt)
                yd2 = yd
                dhgt = CInt((Math.Log10(gmax) - Math.Log10(yd2)) * rate_y)
                ' Labels are left-padded to six characters so decade values line up on the right:
                ' "0.1" gets three spaces, "1000" two.
                s = Space(6 - Len(yd2.ToString)) + yd2.ToString
                g.DrawString(s, font1, Brushes.Black, 18, dhgt + 4)
            End If
            i = i + 1
        Loop Until i > 4

        g.DrawString("振動数（Hz）", font1, Brushes.Black, 230, 410)
        Pic_出力フーリエスペクトル軸値.Refresh()
        MyPen.Dispose()
        font1.Dispose()

    End Sub


    ''' <summary>
    ''' Plots twav_F.dat (gray) and twav_F.dat2 (red) against time, scaling both from one shared
    ''' amax, and stores the peak of dat in twav_F.max_wav and twav_F.max_tim for the text in the
    ''' corner.
    ''' </summary>
    Private Sub myPainting_加速度時刻歴(ByVal g As Graphics)
        '-----------------------------------------------------------------
        '   加速度時刻歴表示
        '-----------------------------------------------------------------
        Dim i As Integer
        Dim amax, gmax, rate_x As Double
        Dim rate_y, rate_ya As Double
        Dim hosei As Double
        Dim onex As Double
        Dim oney As Double
        Dim tmax As Long
        Dim x1, y1, x2, y2 As Integer
        Dim MyPen As Pen = New Pen(Color.Black)
        Dim font1 As New System.Drawing.Font("ＭＳ ゴシック", 9)


        g.Clear(Color.White)
        Pic_加速度時刻歴.Refresh()

        ' At least two samples are needed because each step draws a segment from sample i to
        ' sample i+1.
        If twav_F.ws > 1 Then
            ' 最大値を見つける
            amax = 0.0
            ' Only dat updates max_wav and max_tim, keeping the signed value; max_tim counts
            ' samples from 1, so sample i is reported at (i+1)·tim, while the curves below place
            ' it at i·tim.
            For i = 0 To twav_F.ws - 1
                If amax < Math.Abs(twav_F.dat(i)) Then
                    amax = Math.Abs(twav_F.dat(i))
                    twav_F.max_wav = twav_F.dat(i)
                    twav_F.max_tim = (i + 1) * twav_F.tim
                End If
            Next
            ' dat2 only widens amax so that both curves fit; its peak is not recorded.
            For i = 0 To twav_F.ws - 1
                If amax < Math.Abs(twav_F.dat2(i)) Then
                    amax = Math.Abs(twav_F.dat2(i))
                End If
            Next

            hosei = 1.0

            ' 最高加速度 2000 gal 以上の時は 1000 gal での高軸

            gmax = 0.0
            ' gmax is the first multiple of 100 strictly above amax (345 → 400, exactly 400 →
            ' 500); from 2000 upward the step becomes 1000 (2345 → 3000).
            For i = 0 To 10000 Step 100
                If i * 1.0 > amax Then
                    gmax = i * 1.0
                    Exit For
                End If
            Next
            If amax >= 2000.0 Then
                For i = 0 To 10000 Step 1000
                    If i * 1.0 > amax Then
                        gmax = i * 1.0
                        Exit For
                    End If
                Next
            End If

            ' tmax is the duration ws·tim truncated and then rounded up to a multiple of 10 s,
            ' e.g. 2050 samples at 0.01 s → 20.5 → Int 20 → 20; above 3600 s it stays 0 and no
            ' curve is drawn.
            tmax = 0
            For i = 0 To 3600 Step 10
                If Int(twav_F.ws * twav_F.tim) <= i Then
                    tmax = i
                    Exit For
                End If
            Next
            If tmax <> 0 Then
                lbl_title.Text = "FLIP解析出力波形"  '加速度時刻歴図のタイトル

                ' 680 px span the time axis and 115 px span zero to gmax, above and below the
                ' baseline y 120, starting from x 5.
                rate_x = 680.0 / tmax
                rate_ya = 115.0 / gmax
                onex = 5.0
                oney = 120.0

                MyPen.Color = ColorTranslator.FromOle(QBColor(8))
                For i = 0 To twav_F.ws - 2
                    x1 = CInt(onex + rate_x * (i * twav_F.tim))
                    x2 = CInt(onex + rate_x * ((i + 1) * twav_F.tim))
                    ' hosei is fixed at 1.0, so amplitudes are drawn unscaled.
                    y1 = CInt(oney - rate_ya * twav_F.dat(i) * hosei)
                    y2 = CInt(oney - rate_ya * twav_F.dat(i + 1) * hosei)
                    g.DrawLine(MyPen, x1, y1, x2, y2)
                Next

                MyPen.Color = ColorTranslator.FromOle(QBColor(12))
                For i = 0 To twav_F.ws - 2
                    x1 = CInt(onex + rate_x * (i * twav_F.tim))
                    x2 = CInt(onex + rate_x * ((i + 1) * twav_F.tim))
                    y1 = CInt(oney - rate_ya * twav_F.dat2(i) * hosei)
                    y2 = CInt(oney - rate_ya * twav_F.dat2(i + 1) * hosei)
                    g.DrawLine(MyPen, x1, y1, x2, y2)
                Next

                ' fil_max_wav is only read here; this routine does not compute it.
                g.DrawString("最大加速度 " + Format(twav_F.max_wav, "####0.00") + "gal", font1, Brushes.Black, 550, 10)
                g.DrawString("      時間 " + Format(twav_F.max_tim, "####0.00") + "sec", font1, Brushes.Black, 550, 24) '2009.12.1
                g.DrawString("最大加速度 " + Format(twav_F.fil_max_wav, "####0.00") + "gal", font1, Brushes.Red, 550, 38)

                Pic_加速度時刻歴.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws the frame, time ticks and amplitude ticks for the time history, repeating the amax,
    ''' gmax and tmax rules of myPainting_加速度時刻歴 so the ticks match the curves once OK pastes the
    ''' plot at (68,27).
    ''' </summary>
    Private Sub myPainting_加速度時刻歴軸値(ByVal g As Graphics)
        '-----------------------------------------------------------------
        '   加速度時刻歴軸値表示
        '-----------------------------------------------------------------
        Dim i As Integer
        Dim amax As Double
        Dim gmax, rate_x As Double
        Dim rate_y, rate_ya As Double
        Dim onex As Double
        Dim oney As Double
        Dim tmax As Long
        Dim x1, y1, x2, y2 As Integer
        Dim MyPen As Pen = New Pen(Color.Black)

        g.Clear(Color.Gainsboro)
        g.DrawLine(MyPen, 0, 0, 775, 0)
        g.DrawLine(MyPen, 775, 0, 775, 309)
        g.DrawLine(MyPen, 775, 309, 0, 309)
        g.DrawLine(MyPen, 0, 309, 0, 0)
        Pic_加速度時刻歴軸値.Refresh()
        If twav_F.ws > 1 Then
            'もっともらしい最小目盛を 200, 400 と相似形で求める
            amax = 0
            For i = 0 To twav_F.ws - 1
                If amax < Math.Abs(twav_F.dat(i)) Then amax = Math.Abs(twav_F.dat(i))
            Next
            For i = 0 To twav_F.ws - 1
                If amax < Math.Abs(twav_F.dat2(i)) Then amax = Math.Abs(twav_F.dat2(i))
            Next

            gmax = 0
            For i = 0 To 10000 Step 100
                If i * 1.0 > amax Then
                    gmax = i * 1.0
                    Exit For
                End If
            Next
            If amax >= 2000 Then
                For i = 0 To 10000 Step 1000
                    If i * 1.0 > amax Then
                        gmax = i * 1.0
                        Exit For
                    End If
                Next
            End If

            tmax = 0
            For i = 0 To 3600 Step 10
                If Int(twav_F.ws * twav_F.tim) <= i Then
                    tmax = i
                    Exit For
                End If
            Next

            rate_x = 680.0 / tmax

            rate_ya = 115.0 / gmax
            onex = 65

            oney = 269

            If tmax <> 0 Then
                Dim font1 As New System.Drawing.Font("ＭＳ ゴシック", 9)
                g.DrawLine(MyPen, 67, 356, 867, 356)
                For i = 0 To tmax Step 10
                    ' Tick x 73 + rate_x·i equals the plot's x 5 + rate_x·t shifted by 68, so
                    ' second i lines up with the curve; ticks run from y 269 to 276.
                    x1 = CInt(73 + rate_x * i)
                    x2 = CInt(73 + rate_x * i)
                    y1 = CInt(oney)
                    y2 = CInt(oney + 7)
                    g.DrawLine(MyPen, x1, y1, x2, y2)
                    ' Labels are right-aligned in five characters and shifted 26 px left to sit
                    ' under their tick.
                    g.DrawString(Space(5 - Len(Format(i, "###0"))) + i.ToString, font1, Brushes.Black, x1 - 26, y2 + 2)
                Next

                g.DrawString("(秒)", font1, Brushes.Black, 745, y2 + 14)

                ' 振幅の軸目盛り判定
                Dim w_ampscale As Integer
                ' Tick spacing is 50 up to gmax 200, 100 up to 400 and below 2000, and 1000 from
                ' 2000; e.g. gmax 300 gives ticks at 0, 100, 200 and 300.
                If Int(gmax) <= 200 Then
                    w_ampscale = 50
                ElseIf Int(gmax) <= 400 Then
                    w_ampscale = 100
                ElseIf Int(gmax) >= 2000 Then
                    w_ampscale = 1000
                Else
                    w_ampscale = 100
                End If

                ' 加速度（上）の軸目盛り表示
                For i = 0 To Int(gmax) Step w_ampscale
                    x1 = CInt(onex)
                    x2 = CInt(onex - 7)
                    ' 147 is the plot's baseline 120 plus the 27 px paste offset, so 0 gal lines
                    ' up with the curve's zero.
                    y1 = CInt(147 - rate_ya * i)
                    y2 = y1
                    g.DrawLine(MyPen, x1, y1, x2, y2)
                    Dim stmp As String = Space(5 - Len(Format(i, "####0"))) + i.ToString
                    g.DrawString(stmp, font1, Brushes.Black, x2 - 34, y2 - 5)
                Next

                ' 加速度（下）の軸目盛り表示
                For i = 0 To Int(-gmax) Step -(w_ampscale)
                    ' The negative ticks mirror the positive ones, stepping from 0 down to −gmax
                    ' below the baseline.
                    x1 = CInt(onex)
                    x2 = CInt(onex - 7)
                    y1 = CInt(147 - rate_ya * i)
                    y2 = y1
                    g.DrawLine(MyPen, x1, y1, x2, y2)
                    Dim stmp As String = Space(5 - Len(Format(i, "####0"))) + i.ToString
                    g.DrawString(stmp, font1, Brushes.Black, x2 - 34, y2 - 5)
                Next

                g.DrawString("(gal)", font1, Brushes.Black, x1 - 35, 13)
                ' Vertical amplitude axis at x 65 and time axis at y 269, matching the tick
                ' positions above.
                g.DrawLine(MyPen, 65, 32, 65, 262) '2009.3.10
                g.DrawLine(MyPen, 73, 269, 753, 269) '2009.3.10

                Pic_加速度時刻歴軸値.Refresh()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Both text boxes share this handler, which repaints only the spectrum and its axis labels,
    ''' since the time history and filter plots do not use these limits; nothing is repainted while
    ''' the dialog is not visible.
    ''' </summary>
    Private Sub Txt_0506_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_0506.TextChanged, Txt_0507.TextChanged
        If Me.Visible = False Then Exit Sub
        Dim g As Graphics
        g = Graphics.FromImage(Pic_加速度時刻歴.Image)
        g.Dispose()
        '---スペクトル---
        g = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
        myPainting_出力フーリエスペクトル(g)
        g.Dispose()
        g = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        myPainting_出力フーリエスペクトル軸値(g)
        g.Dispose()
    End Sub

    Private Sub Txt_0507_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Txt_0506.MouseDown, Txt_0507.MouseDown
        Dim s As TextBox
        s = CType(sender, TextBox)
        ' Select_Mode lets only the first click after focus select all the text, so a later click
        ' can place the caret.
        If Select_Mode = False Then
            s.SelectAll()
            Select_Mode = True
        End If
    End Sub

    Private Sub Txt_0507_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_0506.LostFocus, Txt_0507.LostFocus
        Dim s As TextBox
        s = CType(sender, TextBox)
        ' Resetting here lets the next click into either box select all its text again.
        Select_Mode = False
    End Sub


End Class
