' Shows the liquefaction results held in the shared deki_F array, derives a wave-shape correction
' of the equivalent acceleration from each point's shear stress time history, and plots and
' exports those histories. Dialog5_Load fills the first grid from stored results. For each point
' it then finds the layer, copies that layer's series from ssendan_F into dat, counts half-waves,
' and computes dr, d1, nef, ca and a corrected acceleration. It classifies the result through
' eki_point and fl_point and writes the values back into deki_F and deki before drawing the chart,
' which reads those written values. The shear view always runs as a pair of calls: stras_read
' loads one point into dat, then stras_disp paints the plot bitmap and its axis bitmap. In the
' 0.65 mode that paint leaves per-half-wave peaks in peek and their count in pcnt, which the
' handlers list. Several handlers set the working directory to DYN_PATH first, because the files
' are written by relative name or after a ChDir.
Option Explicit On
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO

''' <summary>
''' Form state is the four bitmaps backing the picture boxes, plus the series dat that stras_read or
''' Dialog5_Load fills and the two shear painting methods read, plus peek and pcnt, which the plot
''' leaves for the text list.
''' </summary>
Public Class Dialog5
    ''' <summary>
    ''' Backing bitmap for the scatter chart; it is created in Dialog5_Load at the picture box's
    ''' size and assigned as its Image, so every drawing goes through Graphics.FromImage on it.
    ''' </summary>
    Dim bmap_液状化予測 As Bitmap
    ''' <summary>
    ''' Backing bitmap for the chart's axis labels, drawn once in Dialog5_Load by
    ''' myPainting_液状化予測軸値.
    ''' </summary>
    Dim bmap_液状化予測軸値 As Bitmap

    ''' <summary>
    ''' Shear series of the one point currently shown; indices 0 to twav_F.ws - 1 are used. It must
    ''' be filled before either shear painting method runs, because both scan it for the peak.
    ''' </summary>
    Dim dat() As Double
    ''' <summary>
    ''' Largest absolute value of each half-wave counted in the 0.65 mode, at index count - 1; it
    ''' starts with 100 slots and is enlarged while the plot is drawn.
    ''' </summary>
    Dim peek(99) As Double
    ''' <summary>
    ''' Number of valid entries in peek; the handlers zero it before a redraw, so only a 0.65-mode
    ''' paint of the current point can make it positive.
    ''' </summary>
    Dim pcnt As Integer
    ''' <summary>
    ''' Backing bitmap for the shear plot itself; x = 5 and y = 120 in it are time zero and stress
    ''' zero.
    ''' </summary>
    Dim bmap_せん断時刻歴 As Bitmap
    ''' <summary>
    ''' Backing bitmap for the shear plot's frame, ticks and labels; the plot bitmap is pasted into
    ''' it at (68, 27), so plot (5, 120) lands on its axis origin (73, 147).
    ''' </summary>
    Dim bmap_せん断時刻歴軸値 As Bitmap

    ''' <summary>
    ''' Renders the shear history of every point in turn and saves each image as a BMP file, then
    ''' closes with OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Both picture boxes stay hidden while the per-point images are drawn and saved one after
        ' another.
        Pic_せん断時刻歴軸値.Visible = False
        Pic_せん断時刻歴.Visible = False

        ' The Save call below uses a bare file name, so the images land in whatever the working
        ' directory is; it is set to DYN_PATH here.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' Start 0, end "0" and auto-range off give each saved image the full record, because
        ' stras_read replaces an end of 0 with the record length rounded up: ws = 2000 and tim =
        ' 0.01 give Int(20 + 0.999) = 20. Setting these texts and the checkbox also raises their
        ' change handlers, which redraw the selected point if one is selected.
        Txt_d1501.Text = "0"
        Txt_d1502.Text = "0"
        Chk_d1501.Checked = False

        Dim g As Graphics

        ' Point numbers passed on are 1-based (i + 1), as stras_read and stras_disp index deki_F
        ' with no - 1.
        For i As Integer = 0 To dcnt_F.cal_ns - 1
            stras_read(i + 1)
            stras_disp(i + 1)

            ' Pastes the plot onto the axis bitmap at (68, 27). stras_disp clears the axis bitmap
            ' to Gainsboro before the next point, so each saved file holds one point only.
            g = Graphics.FromImage(Pic_せん断時刻歴軸値.Image)
            g.DrawImage(Pic_せん断時刻歴.Image, New Point(68, 27))
            g.Dispose()
            Pic_せん断時刻歴軸値.Refresh()

            ' Format "000" pads the point number, e.g. point 7 becomes せん断応力時刻歴007F.BMP.
            Pic_せん断時刻歴軸値.Image.Save("せん断応力時刻歴" & Format((i + 1), "000") _
                                            & "F.BMP", Imaging.ImageFormat.Bmp)

        Next i


        If g IsNot Nothing Then
            g.Dispose()
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without the batch export; values that Dialog5_Load already wrote into deki_F and deki
    ''' remain written.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the four backing bitmaps first, so every later painting call has an Image to draw on.
    ''' It then fills the first grid from stored results and computes the corrected values into the
    ''' second grid and back into deki_F and deki. It draws the chart last.
    ''' </summary>
    Private Sub Dialog5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        bmap_液状化予測 = New Bitmap(Pic_液状化予測.Size.Width, Pic_液状化予測.Size.Height)
        Pic_液状化予測.Image = bmap_液状化予測

        bmap_液状化予測軸値 = New Bitmap(Pic_液状化予測軸値.Size.Width, Pic_液状化予測軸値.Size.Height)
        Pic_液状化予測軸値.Image = bmap_液状化予測軸値

        bmap_せん断時刻歴 = New Bitmap(Pic_せん断時刻歴.Size.Width, Pic_せん断時刻歴.Size.Height)
        Pic_せん断時刻歴.Image = bmap_せん断時刻歴

        bmap_せん断時刻歴軸値 = New Bitmap(Pic_せん断時刻歴軸値.Size.Width, Pic_せん断時刻歴軸値.Size.Height)
        Pic_せん断時刻歴軸値.Image = bmap_せん断時刻歴軸値


        ' Only points whose esw is 0 are offered for the shear view; each item is the 1-based
        ' point number, which the handlers read back with Val.
        Cmb_d1501.DataSource = Nothing
        Cmb_d1501.Items.Clear()

        Dim txtType As Font
        Dim nti1 As String, nti2 As String, nti3 As String, kekka As String
        Dim max As Double, max_val As Double
        Dim time_no As Long
        Dim lim As Double
        Dim kbn As Boolean
        Dim wv_cnt As Integer
        Dim dr As Double, d1 As Double, nef As Double, ca As Double, acc As Double
        Dim wave_type As String
        Dim pnt As Integer
        Dim matnt As Integer
        Dim g As Graphics

        For i As Integer = 0 To dcnt_F.cal_ns - 1
            If deki_F(i).esw = 0 Then
                Cmb_d1501.Items.Add(i + 1)

            End If
        Next

        txtType = New Font("ＭＳ ゴシック", 11.25!)

        AeC_GRID6.BorderStyle = System.Windows.Forms.BorderStyle.None
        AeC_GRID6.AEC_LineMenuFlag = True
        ' The 11 passed here matches the eleven column headers set below, indices 0 to 10.
        AeC_GRID6.Set_GridofRowCount_TxtAll(11)
        AeC_GRID6.DefaultCellStyle.Font = txtType
        AeC_GRID6.Columns(0).HeaderText = "深度" & vbCrLf & "（m）"
        AeC_GRID6.Columns(1).HeaderText = "N値"
        AeC_GRID6.Columns(2).HeaderText = "等価N値" & vbCrLf & "有効上載圧" & vbCrLf & "（kN/m2）"
        AeC_GRID6.Columns(3).HeaderText = "等価加速度" & vbCrLf & "有効上載圧" & vbCrLf & "（kN/m2）"
        AeC_GRID6.Columns(4).HeaderText = "等価N値"
        AeC_GRID6.Columns(5).HeaderText = "等価N値" & vbCrLf & "細粒分" & vbCrLf & "補正"
        AeC_GRID6.Columns(6).HeaderText = "等価N値" & vbCrLf & "加算補正"
        AeC_GRID6.Columns(7).HeaderText = "等価N値" & vbCrLf & "再補正"
        AeC_GRID6.Columns(8).HeaderText = "最大せん" & vbCrLf & "断応力" & vbCrLf & "（kN/m2）"
        AeC_GRID6.Columns(9).HeaderText = "等価" & vbCrLf & "加速度" & vbCrLf & "（gal）"
        AeC_GRID6.Columns(10).HeaderText = "液状化" & vbCrLf & "判定"
        AeC_GRID6.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID6.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        AeC_GRID6.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID6.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID6.ColumnHeadersHeight = 60
        ' Columns 1 and 4 are 68 wide, columns 2 and 3 are 88, and all others are 76.
        For i As Integer = 0 To AeC_GRID6.ColumnCount - 1
            If i = 1 Or i = 4 Then
                AeC_GRID6.Columns(i).Width = 68
            ElseIf i > 1 And i < 4 Then
                AeC_GRID6.Columns(i).Width = 88
            Else
                AeC_GRID6.Columns(i).Width = 76
            End If
        Next
        ' Point i is written to row i, so these 100 rows bound the points the grid can show.
        AeC_GRID6.RowCount = 100
        For i As Integer = 0 To AeC_GRID6.RowCount - 1
            AeC_GRID6.Rows(i).Height = 20
        Next
        AeC_GRID6.RowHeadersWidth = 50
        AeC_GRID6.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' Width is the row header plus 76 per column plus 26 padding: 50 + 11 * 76 + 26 = 912.
        AeC_GRID6.Width = AeC_GRID6.RowHeadersWidth + AeC_GRID6.ColumnCount * 76 + 18 + 8
        ' Number formats apply to columns 0 to 9 only; column 10 holds the class text.
        AeC_GRID6.Set_KetaMoji(0, "#0.000", True)
        AeC_GRID6.Set_KetaMoji(1, "#0.0", True)
        AeC_GRID6.Set_KetaMoji(2, "#0.000", True)
        AeC_GRID6.Set_KetaMoji(3, "#0.000", True)
        AeC_GRID6.Set_KetaMoji(4, "#0.000", True)
        AeC_GRID6.Set_KetaMoji(5, "#0.000", True)
        AeC_GRID6.Set_KetaMoji(6, "#0.000", True)
        AeC_GRID6.Set_KetaMoji(7, "#0.000", True)
        AeC_GRID6.Set_KetaMoji(8, "#0.000", True)
        AeC_GRID6.Set_KetaMoji(9, "#0.000", True)
        AeC_GRID6.AEC_LineNoFlag = True
        AeC_GRID6.AEC_EnterFlg = True
        ' Making cell (0, 0) current and then deselecting it leaves no highlighted cell; any
        ' exception here is ignored so the load continues.
        Try
            AeC_GRID6.CurrentCell = AeC_GRID6(0, 0)
            AeC_GRID6.CurrentCell.Selected = False
            AeC_GRID6.CurrentRow.Selected = False
        Catch ex As Exception
        End Try
        AeC_GRID6.AEC_RowCount = 0
        AeC_GRID6.ReadOnly = True

        ' Second grid follows the same setup with 9 columns, all 88 wide; it receives the
        ' wave-corrected values computed below.
        AeC_GRID7.BorderStyle = System.Windows.Forms.BorderStyle.None
        AeC_GRID7.AEC_LineMenuFlag = True
        AeC_GRID7.Set_GridofRowCount_TxtAll(9)
        AeC_GRID7.DefaultCellStyle.Font = txtType
        AeC_GRID7.Columns(0).HeaderText = "深度" & vbCrLf & "（m）"
        AeC_GRID7.Columns(1).HeaderText = "相対密度" & vbCrLf & "Dr"
        AeC_GRID7.Columns(2).HeaderText = "冪指数" & vbCrLf & "d1"
        AeC_GRID7.Columns(3).HeaderText = "有効波数" & vbCrLf & "Nef"
        AeC_GRID7.Columns(4).HeaderText = "波形" & vbCrLf & "補正係数" & vbCrLf & "Cα"
        AeC_GRID7.Columns(5).HeaderText = "補正後" & vbCrLf & "等価加速度" & vbCrLf & "（gal）"
        AeC_GRID7.Columns(6).HeaderText = "再補正後" & vbCrLf & "等価加速度" & vbCrLf & "（gal）"
        AeC_GRID7.Columns(7).HeaderText = "波形タイプ"
        AeC_GRID7.Columns(8).HeaderText = "液状化判定"
        AeC_GRID7.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID7.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        AeC_GRID7.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID7.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID7.ColumnHeadersHeight = 60
        For i As Integer = 0 To AeC_GRID7.ColumnCount - 1
            AeC_GRID7.Columns(i).Width = 88
        Next
        AeC_GRID7.RowCount = 100
        For i As Integer = 0 To AeC_GRID7.RowCount - 1
            AeC_GRID7.Rows(i).Height = 20
        Next
        AeC_GRID7.RowHeadersWidth = 50
        AeC_GRID7.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' 50 + 9 * 88 + 18 = 860.
        AeC_GRID7.Width = AeC_GRID7.RowHeadersWidth + AeC_GRID7.ColumnCount * 88 + 18
        AeC_GRID7.Set_KetaMoji(0, "#0.000", True)
        AeC_GRID7.Set_KetaMoji(1, "#0.000", True)
        AeC_GRID7.Set_KetaMoji(2, "#0.000", True)
        ' Column 3 holds nef, a half count that ends in .0 or .5, so one decimal is enough.
        AeC_GRID7.Set_KetaMoji(3, "#0.0", True)
        AeC_GRID7.Set_KetaMoji(4, "#0.000", True)
        AeC_GRID7.Set_KetaMoji(5, "#0.000", True)
        AeC_GRID7.Set_KetaMoji(6, "#0.000", True)
        AeC_GRID7.AEC_LineNoFlag = True
        AeC_GRID7.AEC_EnterFlg = True
        Try
            AeC_GRID7.CurrentCell = AeC_GRID7(0, 0)
            AeC_GRID7.CurrentCell.Selected = False
            AeC_GRID7.CurrentRow.Selected = False
        Catch ex As Exception
        End Try
        AeC_GRID7.AEC_RowCount = 0
        AeC_GRID7.ReadOnly = True

        kekka = ""
        ' Fills the first grid from results already stored in deki_F; nothing is computed in this
        ' loop.
        For i As Integer = 0 To dcnt_F.cal_ns - 1
            ' Stops at the first point for which hl(0) - snd - hl(last) < 0.0001. For example,
            ' hl(0) = 10, last hl = 2 and snd = 8 give 0, so filling stops and that row and all
            ' later rows stay blank. The test runs only when ds > 0.
            If dcnt_F.ds > 0 AndAlso 0.0001 > dsou_F(0).hl - deki_F(i).snd - dsou_F(dcnt_F.ds - 1).hl Then
                Exit For
            End If

            ' Negative codes and 0 become marker text, and 1 to 4 become Roman numerals. A class 4
            ' with h_nti0 above 30 gets *1 appended.
            Select Case deki_F(i).kekka
                Case -2
                    kekka = "*2"
                Case -3
                    kekka = "*3"
                Case -1
                    kekka = "-"
                Case 0
                    kekka = "*1"
                Case 1
                    kekka = "Ⅰ"
                Case 2
                    kekka = "Ⅱ"
                Case 3
                    kekka = "Ⅲ"
                Case 4
                    kekka = "Ⅳ"
                    If deki_F(i).h_nti0 > 30 Then
                        kekka = kekka & "*1"
                    End If
            End Select

            ' With k_34 = 1, a code from 0 to 2 is shown as Ⅳ*1 when h_nti0 is above 30. Otherwise
            ' it is wrapped, e.g. code 1 becomes Ⅲ(Ⅰ).
            If deki_F(i).k_34 = 1 AndAlso (deki_F(i).kekka >= 0 And deki_F(i).kekka <= 2) Then
                If deki_F(i).h_nti0 > 30 Then
                    kekka = "Ⅳ*1"
                Else
                    kekka = "Ⅲ(" & kekka & ")"
                End If
            End If

            ' Values below -90 mean no value and are shown blank; e.g. -99 gives "".
            If deki_F(i).h_nti1 >= -90 Then
                nti1 = Format(deki_F(i).h_nti1, "##0.000")
            Else
                nti1 = ""
            End If
            If deki_F(i).h_nti2 >= -90 Then
                nti2 = Format(deki_F(i).h_nti2, "##0.000")
            Else
                nti2 = ""
            End If
            If deki_F(i).h_nti3 >= -90 Then
                nti3 = Format(deki_F(i).h_nti3, "##0.000")
            Else
                nti3 = ""
            End If

            AeC_GRID6.Rows(i).HeaderCell.Value = CStr(i + 1)
            AeC_GRID6.Rows(i).Cells(0).Value = Format(deki_F(i).snd, "##0.000")
            AeC_GRID6.Rows(i).Cells(1).Value = Format(deki_F(i).nti, "##0.0")
            AeC_GRID6.Rows(i).Cells(2).Value = Format(deki_F(i).jatu, "##0.000")
            AeC_GRID6.Rows(i).Cells(3).Value = Format(deki_F(i).jatu2, "##0.000")
            ' Column 4 is left blank only when both the first and third corrected values are
            ' blank.
            If nti1.Equals("") And nti3.Equals("") Then
                AeC_GRID6.Rows(i).Cells(4).Value = ""
            Else
                AeC_GRID6.Rows(i).Cells(4).Value = Format(deki_F(i).t_nti, "##0.000")
            End If
            AeC_GRID6.Rows(i).Cells(5).Value = nti1
            AeC_GRID6.Rows(i).Cells(6).Value = nti2
            AeC_GRID6.Rows(i).Cells(7).Value = nti3
            AeC_GRID6.Rows(i).Cells(8).Value = Format(deki_F(i).stm, "##0.000")
            AeC_GRID6.Rows(i).Cells(9).Value = Format(deki_F(i).t_acc, "##0.000")
            AeC_GRID6.Rows(i).Cells(10).Value = kekka
            AeC_GRID6.Rows(i).Cells(10).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Background colour follows the numeric class, one colour per class 1 to 4.
            If deki_F(i).kekka = 4 Then
                AeC_GRID6.Rows(i).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0C0FF")
            End If
            If deki_F(i).kekka = 3 Then
                AeC_GRID6.Rows(i).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
            End If
            If deki_F(i).kekka = 2 Then
                AeC_GRID6.Rows(i).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
            End If
            If deki_F(i).kekka = 1 Then
                AeC_GRID6.Rows(i).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xFFC0C0")
            End If
            ' The k_34 override repeats the text rule above, so the cell colour agrees with the
            ' class actually displayed.
            If deki_F(i).k_34 = 1 AndAlso (deki_F(i).kekka >= 0 And deki_F(i).kekka <= 2) Then
                If deki_F(i).h_nti0 > 30 Then
                    AeC_GRID6.Rows(i).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0C0FF")
                Else
                    AeC_GRID6.Rows(i).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                End If
            End If

            ' Red text marks the input behind a marker code: -3 marks column 4, -2 marks column 2,
            ' and 0 marks columns 5 to 7 when h_nti0 is outside 0 to 30, or else column 9.
            If deki_F(i).kekka = -3 Then
                AeC_GRID6.Rows(i).Cells(4).Style.ForeColor = Color.Red
            End If
            If deki_F(i).kekka = -2 Then
                AeC_GRID6.Rows(i).Cells(2).Style.ForeColor = Color.Red
            End If
            If deki_F(i).kekka = 0 Then
                If deki_F(i).h_nti0 > 30 Then
                    AeC_GRID6.Rows(i).Cells(5).Style.ForeColor = Color.Red
                    AeC_GRID6.Rows(i).Cells(6).Style.ForeColor = Color.Red
                    AeC_GRID6.Rows(i).Cells(7).Style.ForeColor = Color.Red
                ElseIf deki_F(i).h_nti0 < 0 Then
                    AeC_GRID6.Rows(i).Cells(5).Style.ForeColor = Color.Red
                    AeC_GRID6.Rows(i).Cells(6).Style.ForeColor = Color.Red
                    AeC_GRID6.Rows(i).Cells(7).Style.ForeColor = Color.Red
                Else
                    AeC_GRID6.Rows(i).Cells(9).Style.BackColor = Color.White
                    AeC_GRID6.Rows(i).Cells(9).Style.ForeColor = Color.Red
                End If
            End If
            ' Any row with h_nti0 above 30 gets red text in columns 5 to 7, whatever its code.
            If deki_F(i).h_nti0 > 30 Then
                AeC_GRID6.Rows(i).Cells(5).Style.ForeColor = Color.Red
                AeC_GRID6.Rows(i).Cells(6).Style.ForeColor = Color.Red
                AeC_GRID6.Rows(i).Cells(7).Style.ForeColor = Color.Red
            End If
        Next
        AeC_GRID6.EndEdit()

        ReDim dat(twav_F.ws)

        ' Unlike the loop above, this one does not stop on the depth test, so each point from 1 to
        ' cal_ns gets a row in the second grid.
        For no As Integer = 1 To dcnt_F.cal_ns
            ' Takes the first layer whose depth test hl(0) - snd - mslv_F(matnt + 1) exceeds
            ' 0.0001; if none does, the loop leaves matnt at dsou_cnt_F.
            For matnt = 0 To dsou_cnt_F - 1
                If (dsou_F(0).hl - deki_F(no - 1).snd - mslv_F(matnt + 1)) > 0.0001 Then
                    Exit For
                End If
            Next matnt
            For wv As Long = 0 To twav_F.ws - 1
                dat(wv) = ssendan_F(matnt, wv)
            Next

            ' Finds the sample with the largest magnitude and keeps its signed value and its
            ' 1-based index. The strict < keeps the earliest of equal peaks, and an all-zero
            ' series leaves max 0 and time_no 0.
            max = 0
            max_val = 0
            time_no = 0
            For wv As Long = 0 To twav_F.ws - 1
                If max < Math.Abs(dat(wv)) Then
                    max = Math.Abs(dat(wv))
                    max_val = dat(wv)
                    time_no = wv + 1
                End If
            Next

            ' Threshold for the first count is 60 % of the peak magnitude; stm_r receives the
            ' signed peak.
            lim = max * 0.6
            deki_F(no - 1).stm_r = max_val

            ' Counts half-waves that reach the threshold over the whole record. kbn latches on the
            ' first sample at or over lim and is cleared at each sign change between neighbouring
            ' samples. For 0, 5, -3, -6, 2 with lim 3.6, 5 counts, -6 counts and the total is 2.
            kbn = False
            wv_cnt = 0
            For wv As Long = 0 To twav_F.ws - 1
                If lim <= Math.Abs(dat(wv)) And kbn = False Then
                    kbn = True
                    wv_cnt = wv_cnt + 1
                End If
                If wv < twav_F.ws - 1 Then
                    If dat(wv) >= 0 And dat(wv + 1) < 0 Then
                        kbn = False
                    End If
                    If dat(wv) < 0 And dat(wv + 1) >= 0 Then
                        kbn = False
                    End If
                End If
            Next

            ' dr = 0.16 * sqrt(170 * N / (70 + jatu)), capped at 1. N = 10 and jatu = 100 give
            ' sqrt(10) * 0.16 = 0.506.
            dr = 0.16 * Math.Sqrt(170 * deki_F(no - 1).nti / (70 + deki_F(no - 1).jatu))
            If dr > 1 Then
                dr = 1
            End If
            ' The processed dr is stored in both deki_F and deki, so later steps and other users
            ' of either array see the same value.
            dr = Marume.funMarume2(dr, 3, 0, 0)
            deki_F(no - 1).dr = dr
            deki(no - 1).dr = dr

            ' Below the threshold d1 is 0; above it d1 falls with dr, e.g. dr = 0.506 gives 0.2 -
            ' 0.354 = -0.154.
            If dr >= 0.28571428571428575 Then
                d1 = 0.2 - 0.7 * dr
            Else
                d1 = 0
            End If
            ' hosei = 3 together with k_34 = 0 forces d1 to -0.3, whatever dr gives.
            If deki_F(no - 1).hosei = 3 And deki_F(no - 1).k_34 = 0 Then
                d1 = -0.3
            End If
            d1 = Marume.funMarume2(d1, 3, 0, 0)
            deki_F(no - 1).d1 = d1
            deki(no - 1).d1 = d1

            ' nef is half the half-wave count, e.g. 7 half-waves give 3.5.
            nef = wv_cnt / 2
            nef = Marume.funMarume2(nef, 3, 0, 0)
            deki_F(no - 1).nef = nef
            deki(no - 1).nef = nef

            ' ca = (nef / 5) ^ d1. For nef = 3.5 and d1 = -0.154, 0.7 ^ -0.154 is about 1.056.
            ' With d1 = 0, ca is 1. ca is stored in deki_F only, not in deki.
            ca = 5 ^ (-d1) * nef ^ d1
            ca = Marume.funMarume2(ca, 3, 0, 0)
            deki_F(no - 1).ca = ca

            ' Dividing by ca corrects the equivalent acceleration, e.g. 200 / 1.056 = 189.4. It is
            ' stored as h_acc2 only for hosei = 4 with k_34 = 1; otherwise acc is used only for
            ' the classification below.
            acc = deki_F(no - 1).t_acc * (1 / ca)
            acc = Marume.funMarume2(acc, 3, 0, 0)
            If deki_F(no - 1).hosei = 4 And deki_F(no - 1).k_34 = 1 Then
                deki_F(no - 1).h_acc2 = acc
                deki(no - 1).h_acc2 = acc
            End If

            ' Second count covers only the samples before the peak, using a signed threshold on
            ' the peak's side. For a positive peak, only excursions of at least 0.6 * peak count.
            kbn = False
            wv_cnt = 0
            For wv As Long = 0 To time_no - 1
                If max_val >= 0 Then
                    If max_val * 0.6 <= dat(wv) And kbn = False Then
                        kbn = True
                        wv_cnt = wv_cnt + 1
                    End If
                Else
                    If max_val * 0.6 >= dat(wv) And kbn = False Then
                        kbn = True
                        wv_cnt = wv_cnt + 1
                    End If
                End If
                If wv < twav_F.ws - 1 Then
                    If dat(wv) >= 0 And dat(wv + 1) < 0 Then
                        kbn = False
                    End If
                    If dat(wv) < 0 And dat(wv + 1) >= 0 Then
                        kbn = False
                    End If
                End If
            Next

            ' A half-wave still latched at the last sample before the peak has had no sign change
            ' up to the peak, so it is the peak's own half-wave and is dropped from the count.
            If kbn = True Then wv_cnt = wv_cnt - 1

            ' Two or fewer earlier half-waves give type 1 (衝撃型); three or more give type 2 (振動型).
            If wv_cnt <= 2 Then
                wave_type = "衝撃型"
                deki_F(no - 1).h_type = 1
            Else
                wave_type = "振動型"
                deki_F(no - 1).h_type = 2
            End If

            ' Classifies with the corrected acc. A result of 0 with h_nti0 above 30 becomes 4, and
            ' any negative stored kekka replaces pnt, so marker codes survive the correction.
            pnt = eki_point(no, acc, deki_F(no - 1).h_nti0)
            If pnt = 0 AndAlso deki_F(no - 1).h_nti0 > 30 Then
                pnt = 4
            End If
            If deki_F(no - 1).kekka < 0 Then
                pnt = deki_F(no - 1).kekka
            End If

            ' h_fl, HGA and HGN default to -1. h_fl is computed only for a non-negative class, and
            ' it is reset to -1 when acc exceeds 600, the right edge of the chart's axis.
            deki_F(no - 1).h_fl = -1
            deki_F(no - 1).HGA = -1
            deki_F(no - 1).HGN = -1
            If pnt >= 0 Then
                deki_F(no - 1).h_fl = fl_point(no, acc, deki_F(no - 1).h_nti0, 2)
                If acc > 600 Then
                    deki_F(no - 1).h_fl = -1
                End If
            End If
            deki_F(no - 1).h_kekka = pnt

            ' Same text mapping as the first grid, except that the k_34 rule here always wraps in
            ' Ⅲ( ) and has no Ⅳ*1 branch.
            kekka = ""
            Select Case pnt
                Case -2
                    kekka = "*2"
                Case -3
                    kekka = "*3"
                Case -1
                    kekka = "-"
                Case 0
                    kekka = "*1"
                Case 1
                    kekka = "Ⅰ"
                Case 2
                    kekka = "Ⅱ"
                Case 3
                    kekka = "Ⅲ"
                Case 4
                    kekka = "Ⅳ"
                    If deki_F(no - 1).h_nti0 > 30 Then
                        kekka = kekka & "*1"
                    End If
            End Select
            If deki_F(no - 1).k_34 = 1 AndAlso (pnt >= 0 And pnt <= 2) Then
                kekka = "Ⅲ(" & kekka & ")"
            End If

            AeC_GRID7.Rows(no - 1).HeaderCell.Value = CStr(no)
            AeC_GRID7.Rows(no - 1).Cells(0).Value = Format(deki_F(no - 1).snd, "##0.000")
            AeC_GRID7.Rows(no - 1).Cells(1).Value = Format(dr, "##0.000")
            AeC_GRID7.Rows(no - 1).Cells(2).Value = Format(d1, "##0.000")
            AeC_GRID7.Rows(no - 1).Cells(3).Value = Format(nef, "##0.0")
            AeC_GRID7.Rows(no - 1).Cells(4).Value = Format(ca, "##0.000")
            ' Column 5 shows h_acc as stored elsewhere; column 6 is filled only for k_34 = 1, from
            ' h_acc2.
            AeC_GRID7.Rows(no - 1).Cells(5).Value = Format(deki_F(no - 1).h_acc, "##0.000")
            If deki_F(no - 1).k_34 = 1 Then
                AeC_GRID7.Rows(no - 1).Cells(6).Value = Format(deki_F(no - 1).h_acc2, "##0.000")
            End If
            AeC_GRID7.Rows(no - 1).Cells(7).Value = wave_type
            AeC_GRID7.Rows(no - 1).Cells(8).Value = kekka
            ' With h_eki_F = 1, the corrected class replaces the first grid's class text, and
            ' further below its colour as well.
            If dinf.h_eki_F = 1 Then
                AeC_GRID6.Rows(no - 1).Cells(10).Value = kekka
            End If
            AeC_GRID7.Rows(no - 1).Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            AeC_GRID7.Rows(no - 1).Cells(8).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            If pnt = 4 Then
                AeC_GRID7.Rows(no - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xC0C0FF")
            End If
            If pnt = 3 Then
                AeC_GRID7.Rows(no - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
            End If
            If pnt = 2 Then
                AeC_GRID7.Rows(no - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
            End If
            If pnt = 1 Then
                AeC_GRID7.Rows(no - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xFFC0C0")
            End If
            If dinf.h_eki_F = 1 Then
                If pnt = 4 Then
                    AeC_GRID6.Rows(no - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0C0FF")
                End If
                If pnt = 3 Then
                    AeC_GRID6.Rows(no - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                End If
                If pnt = 2 Then
                    AeC_GRID6.Rows(no - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
                End If
                If pnt = 1 Then
                    AeC_GRID6.Rows(no - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xFFC0C0")
                End If
            End If
            ' The k_34 override colour is applied after the per-class colours, so it wins in both
            ' grids.
            If deki_F(no - 1).k_34 = 1 AndAlso (pnt >= 0 And pnt <= 2) Then
                AeC_GRID7.Rows(no - 1).Cells(8).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                If dinf.h_eki_F = 1 Then
                    AeC_GRID6.Rows(no - 1).Cells(10).Style.BackColor = ColorTranslator.FromHtml("0xC0FFFF")
                End If
            End If
        Next
        AeC_GRID7.EndEdit()
        AeC_GRID6.EndEdit()

        ' The chart is drawn after the loop because its second pass reads h_kekka and h_acc2,
        ' which the loop has just written.
        g = Graphics.FromImage(Pic_液状化予測.Image)
        myPainting_液状化予測(g)
        g.Dispose()

        g = Graphics.FromImage(Pic_液状化予測軸値.Image)
        myPainting_液状化予測軸値(g)

        g.Dispose()

    End Sub
    ''' <summary>
    ''' Scatter chart of equivalent acceleration (0 to 600 across 420 px) against h_nti0 (0 to 30 up
    ''' 420 px), so ax = 0.7 and ay = 14. t_acc = 300 with h_nti0 = 15 plots at x = 210, y = 420 -
    ''' 210 = 210.
    ''' </summary>
    Private Sub myPainting_液状化予測(ByVal g As Graphics)

        Dim txtType As Font
        Dim bbrush As SolidBrush
        Dim n As Integer
        Dim m As Integer
        Dim kl As Double

        Dim Pen_s2 As New Pen(Color.LightGray)
        g.Clear(Color.White)
        Pic_液状化予測.Refresh()

        Dim mh As Double = 420
        Dim mv As Double = 420
        Dim axisMax_H As Double = 600
        Dim axisMax_V As Double = 30
        Dim ax As Double = mh / axisMax_H
        Dim ay As Double = mv / axisMax_V

        Dim x1 As Int32
        Dim y1 As Int32
        Dim x2 As Int32
        Dim y2 As Int32
      
        x1 = 0
        y1 = 0
        x2 = 0
        y2 = 0

        ' Grey grid lines fall every 100 across and every 5 up, e.g. 100 maps to x = 70.
        For i As Integer = 100 To 500 Step 100
            y2 = CInt(mv)
            x2 = CInt(i * ax)
            g.DrawLine(Pen_s2, x2, 0, x2, y2)
        Next
        For i As Integer = 5 To 25 Step 5
            y2 = CInt(mv - (i * ay))
            x2 = CInt(mh)
            g.DrawLine(Pen_s2, 0, y2, x2, y2)
        Next


        ' The same pen, now black, draws the frame and the three boundary lines.
        Pen_s2.Color = Color.Black

        g.DrawLine(Pen_s2, 0, 0, 0, 420)
        g.DrawLine(Pen_s2, 0, 420, 420, 420)
        g.DrawLine(Pen_s2, 420, 420, 420, 0)
        g.DrawLine(Pen_s2, 420, 0, 0, 0)

        ' Boundary lines are given in data units and mapped through ax and ay; this one runs (0,
        ' 0)-(150, 7), then (150, 7)-(450, 16), then (300, 16)-(600, 16).
        x1 = 0
        y1 = 0
        x2 = 150
        y2 = 7

        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))

        g.DrawLine(Pen_s2, x1, y1, x2, y2)


        x1 = 150
        y1 = 7
        x2 = 450
        y2 = 16

        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))

        g.DrawLine(Pen_s2, x1, y1, x2, y2)
        
        x1 = 300
        y1 = 16
        x2 = 600
        y2 = 16

        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))

        g.DrawLine(Pen_s2, x1, y1, x2, y2)

        ' Second boundary runs (0, 0)-(100, 7)-(300, 16)-(600, 16).
        x1 = 0
        y1 = 0
        x2 = 100
        y2 = 7
        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))

        g.DrawLine(Pen_s2, x1, y1, x2, y2)
        x1 = 100
        y1 = 7
        x2 = 300
        y2 = 16
        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))

        g.DrawLine(Pen_s2, x1, y1, x2, y2)
        x1 = 300
        y1 = 16
        x2 = 600
        y2 = 16
        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))


        g.DrawLine(Pen_s2, x1, y1, x2, y2)

        ' Third boundary runs (0, 0)-(66, 7)-(333, 25)-(600, 25).
        x1 = 0
        y1 = 0
        x2 = 66
        y2 = 7

        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))

        g.DrawLine(Pen_s2, x1, y1, x2, y2)

        x1 = 66
        y1 = 7
        x2 = 333
        y2 = 25

        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))

        g.DrawLine(Pen_s2, x1, y1, x2, y2)


        x1 = 333
        y1 = 25
        x2 = 600
        y2 = 25

        x1 = CInt(x1 * ax)
        x2 = CInt(x2 * ax)
        y1 = CInt(mv - (y1 * ay))
        y2 = CInt(mv - (y2 * ay))

        g.DrawLine(Pen_s2, x1, y1, x2, y2)

        ' Pic_0301 is hidden here and shown again below only when h_eki_F = 1.
        Pic_0301.Visible = False

       

        txtType = New Font("ＭＳ ゴシック", 9)

        bbrush = New SolidBrush(Color.Lime)
        ' Region labels are placed at data positions: Ⅰ at (450, 8), Ⅲ at (450, 22), Ⅳ at (450,
        ' 28) and Ⅱ at (260, 12.5).
        x1 = CInt(450 * ax)
        y1 = CInt(mv - (8 * ay))
        g.DrawString("Ⅰ", txtType, Brushes.Black, x1, y1)
        y1 = CInt(mv - (22 * ay))
        g.DrawString("Ⅲ", txtType, Brushes.Black, x1, y1)
        y1 = CInt(mv - (28 * ay))
        g.DrawString("Ⅳ", txtType, Brushes.Black, x1, y1)

        x1 = CInt(260 * ax)
        y1 = CInt(mv - (12.5 * ay))
        g.DrawString("Ⅱ", txtType, Brushes.Black, x1, y1)

        ' First pass plots the uncorrected t_acc. It shows only points with esw = 0, stored kekka
        ' of 1 or more and a positive eki_point result.
        For i As Integer = 0 To dcnt_F.cal_ns - 1

                   
            n = eki_point(i + 1, deki_F(i).t_acc, deki_F(i).h_nti0)
            If deki_F(i).esw = 0 And deki_F(i).kekka >= 1 And n > 0 Then

                ' Picks the QBColor index by class; the k_34 override switches the marker to index
                ' 11 and cyan.
                If n = 1 Then m = 12
                If n = 2 Then m = 14
                If n = 3 Then m = 11
                If n = 4 Then m = 9
                bbrush.Color = ColorTranslator.FromOle(QBColor(m))

                If deki_F(i).k_34 = 1 And (deki_F(i).kekka >= 0 And deki_F(i).kekka <= 2) Then
                    m = 11
                    bbrush.Color = Color.Cyan
                End If

                ' Without the correction, markers use full colour and get a number label. With it,
                ' they use QBColor(m - 8), or CornflowerBlue for class 4, and have no label.
                If dinf.h_eki_F = 0 Then
                    x1 = CInt(deki_F(i).t_acc * ax)
                    y1 = CInt(mv - (deki_F(i).h_nti0 * ay))
                    g.FillEllipse(bbrush, x1 - 5, y1 - 5, 10, 10)

                    g.DrawEllipse(Pens.Black, x1 - 5, y1 - 5, 10, 10)
                Else
                    x1 = CInt(deki_F(i).t_acc * ax)
                    y1 = CInt(mv - (deki_F(i).h_nti0 * ay))
                    bbrush.Color = ColorTranslator.FromOle(QBColor(m - 8))

                    If n = 4 Then bbrush.Color = Color.CornflowerBlue

                    g.FillEllipse(bbrush, x1 - 5, y1 - 5, 10, 10)

                    g.DrawEllipse(Pens.Black, x1 - 5, y1 - 5, 10, 10)

                End If

                If dinf.h_eki_F = 0 Then
                    x1 = CInt(deki_F(i).t_acc * ax)
                    y1 = CInt(mv - (deki_F(i).h_nti0 * ay))
                    g.DrawString((i + 1).ToString, txtType, Brushes.Black, x1 + 6, y1 - 5)
                End If
            End If
        Next 

        ' Second pass plots the corrected acceleration: h_acc2 for k_34 = 1, otherwise h_acc. It
        ' uses h_kekka, as written by Dialog5_Load.
        If dinf.h_eki_F = 1 Then
            Pic_0301.Visible = True

            For i As Integer = 0 To dcnt_F.cal_ns - 1

                If deki_F(i).k_34 = 1 Then
                    kl = deki_F(i).h_acc2
                Else
                    kl = deki_F(i).h_acc
                End If
                
                n = eki_point(i + 1, kl, deki_F(i).h_nti0)
                If deki_F(i).esw = 0 And deki_F(i).h_kekka >= 1 And n > 0 Then

                    If n = 1 Then m = 12
                    If n = 2 Then m = 14
                    If n = 3 Then m = 11
                    If n = 4 Then m = 9

                    If deki_F(i).k_34 = 1 And (deki_F(i).h_kekka >= 0 And deki_F(i).h_kekka <= 2) Then
                        m = 11
                    End If


                    bbrush.Color = ColorTranslator.FromOle(QBColor(m))
                   

                    x1 = CInt(kl * ax)
                    y1 = CInt(mv - (deki_F(i).h_nti0 * ay))
                    g.FillEllipse(bbrush, x1 - 5, y1 - 5, 10, 10)

                    g.DrawEllipse(Pens.Black, x1 - 5, y1 - 5, 10, 10)

                    ' The label goes right of the marker when the point moved right of its
                    ' uncorrected position; otherwise it goes left, by 20 px for two-digit numbers
                    ' and 14 px for others.
                    If kl > deki_F(i).t_acc Then
                        x1 = x1 + 6
                    Else
                        If (i + 1) >= 10 Then x1 = x1 - 20 Else x1 = x1 - 14
                    End If
                    g.DrawString((i + 1).ToString, txtType, Brushes.Black, x1, y1 - 5)


                End If
            Next


        End If

        Pic_液状化予測.Refresh()

    End Sub
    ''' <summary>
    ''' Axis labels are drawn on a larger picture box, with offsets added to the chart's
    ''' coordinates. The value 300 lands at x = 210 + 50 = 260, and the horizontal labels sit 22 px
    ''' below the chart's zero line.
    ''' </summary>
    Private Sub myPainting_液状化予測軸値(ByVal g As Graphics)

        Dim mh As Double = 420
        Dim mv As Double = 420
        Dim axisMax_H As Double = 600
        Dim axisMax_V As Double = 30
        Dim ax As Double = mh / axisMax_H
        Dim ay As Double = mv / axisMax_V
        Dim x1 As Int32
        Dim y1 As Int32

        Dim txtType As New Font("ＭＳ ゴシック", 9)

        Dim bbrush As New SolidBrush(Color.Black)

        x1 = CInt(0 * ax)
        y1 = CInt(mv - 0 * ay)
        g.DrawString("0", txtType, Brushes.Black, x1 + 56, y1 + 22)

        x1 = CInt(100 * ax)
        g.DrawString("100", txtType, Brushes.Black, x1 + 50, y1 + 22)

        x1 = CInt(200 * ax)
        g.DrawString("200", txtType, Brushes.Black, x1 + 50, y1 + 22)

        x1 = CInt(300 * ax)
        g.DrawString("300", txtType, Brushes.Black, x1 + 50, y1 + 22)

        x1 = CInt(400 * ax)
        g.DrawString("400", txtType, Brushes.Black, x1 + 50, y1 + 22)

        x1 = CInt(500 * ax)
        g.DrawString("500", txtType, Brushes.Black, x1 + 50, y1 + 22)

        x1 = CInt(600 * ax)
        g.DrawString("600", txtType, Brushes.Black, x1 + 50, y1 + 22)

        x1 = CInt(0 * ax)
        y1 = CInt(mv - 0 * ay)
        g.DrawString("0", txtType, Brushes.Black, x1 + 50, y1 + 14)

        y1 = CInt(mv - 5 * ay)
        g.DrawString("5", txtType, Brushes.Black, x1 + 50, y1 + 14)

        y1 = CInt(mv - 10 * ay)
        g.DrawString("10", txtType, Brushes.Black, x1 + 44, y1 + 14)

        y1 = CInt(mv - 15 * ay)
        g.DrawString("15", txtType, Brushes.Black, x1 + 44, y1 + 14)

        y1 = CInt(mv - 20 * ay)
        g.DrawString("20", txtType, Brushes.Black, x1 + 44, y1 + 14)

        y1 = CInt(mv - 25 * ay)
        g.DrawString("25", txtType, Brushes.Black, x1 + 44, y1 + 14)

        y1 = CInt(mv - 30 * ay)
        g.DrawString("30", txtType, Brushes.Black, x1 + 44, y1 + 14)

        Pic_液状化予測軸値.Refresh()

    End Sub


    ''' <summary>
    ''' Calls shake_out and flip_in before opening Dialog15, and flip_out and shake_in after it
    ''' closes, resetting the working directory to DYN_PATH on both sides.
    ''' </summary>
    Private Sub Btn_0301_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0301.Click

        Dim f1 As Dialog15

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Call shake_out()

        Call flip_in()

        f1 = New Dialog15()
        f1.ShowDialog()
        f1.Dispose()

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Call flip_out()

        Call shake_in()

    End Sub

    ''' <summary>
    ''' Blocks switching to the second tab while Form1.Chk_0107 is unchecked, and tells the user
    ''' why.
    ''' </summary>
    Private Sub Tab_03_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles Tab_03.Selecting

        If ((e.TabPageIndex = 1) AndAlso (Form1.Chk_0107.Checked = False)) Then
            e.Cancel = True
            MsgBox("地震動波形の影響を考慮した等価加速度の補正を行わない設定になっています", MsgBoxStyle.Information, "確認")
        End If
    End Sub

    ''' <summary>
    ''' Redraws the selected point. pcnt is zeroed first, so the peak list is built only if this
    ''' paint ran in the 0.65 mode.
    ''' </summary>
    Private Sub Cmb_d1501_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_d1501.SelectedIndexChanged

        Dim cnt1 As Integer
        Dim str As String
        str = ""
        pcnt = 0

        cnt1 = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        stras_read(cnt1)
        stras_disp(cnt1)

        Label1.Text = "No." & cnt1.ToString & " せん断応力時刻歴"
        If (Opb_d1502.Checked = True And pcnt > 0) Then

            For i As Integer = 0 To pcnt - 1
                ' Each line is the half-wave number and its peak, e.g. "1 , 12.345 kN/m2".
                str = str & Format(i + 1, "") & " , " & Format(peek(i), "##0.000") & " kN/m2" & vbNewLine
            Next
            TextBox1.Text = str
        End If
    End Sub

    ''' <summary>
    ''' Copies one point's shear series into dat; it does nothing when no is below 1 or the record
    ''' is empty.
    ''' </summary>
    Private Sub stras_read(ByVal no As Integer)
        Dim sou_no As Integer

        If ((no >= 1) And (twav_F.ws <> 0)) Then
            ReDim dat(twav_F.ws)

            ' Uses the same layer search as Dialog5_Load; with no match, sou_no ends at
            ' dsou_cnt_F.
            For sou_no = 0 To dsou_cnt_F - 1
                If (dsou_F(0).hl - deki_F(no - 1).snd - mslv_F(sou_no + 1)) > 0.0001 Then
                    Exit For
                End If
            Next sou_no
            For i As Long = 0 To twav_F.ws - 1
                dat(i) = ssendan_F(sou_no, i)
            Next

            ' An end time of 0 is replaced by the record length rounded up. Setting the text
            ' raises Txt_d1502_TextChanged, which calls this method again; the value is then
            ' non-zero, so the nested call does not reach this point.
            If Val(Txt_d1502.Text) = 0 Then
                Txt_d1502.Text = Format(Int(twav_F.ws * twav_F.tim + 0.999), "")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Paints the plot first and then the axis frame; both recompute the same peak and time window
    ''' from dat and the text boxes, so their scales match.
    ''' </summary>
    Private Sub stras_disp(ByVal no As Integer)

        Dim g As Graphics
        g = Graphics.FromImage(Pic_せん断時刻歴.Image)
        myPainting_せん断時刻歴(g)
        g.Dispose()

        g = Graphics.FromImage(Pic_せん断時刻歴軸値.Image)
        myPainting_せん断時刻歴軸値(g)

        g.Dispose()

    End Sub

    ''' <summary>
    ''' Draws dat as a line plot 680 px wide with zero at y = 120. It marks the peak and a threshold
    ''' line and counts half-waves in the mode chosen by the option buttons.
    ''' </summary>
    Private Sub myPainting_せん断時刻歴(ByVal g As Graphics)

        Dim Pens As New Pen(Color.Black)
        Dim i As Integer
        Dim yaxis As Double
        Dim max As Double
        Dim time_axisMax As Double, max_val As Double
        Dim txtType As Font
        Dim wv As Integer
        Dim time_cnt As Long
        Dim cnt As Integer
        Dim wx1 As Double, wx2 As Double
        Dim axisMax_H As Double, axisMax_V As Double
        Dim axis_H As Double, axis_V As Double
        Dim x1 As Int32, x2 As Int32, y1 As Int32, y2 As Int32

        txtType = New Font("ＭＳ ゴシック", 9)

        g.Clear(Color.White)
        Pic_せん断時刻歴.Refresh()

        ' Bitmap is cleared before this exit, so a record of one sample or fewer leaves a blank
        ' plot.
        If (dcnt_F.ws <= 1) Then
            txtType.Dispose()
            Pens.Dispose()
            Exit Sub
        End If
        
        For i = 0 To twav_F.ws - 1
            If max < Math.Abs(dat(i)) Then
                max = Math.Abs(dat(i))
                max_val = dat(i)
                time_axisMax = twav_F.tim * (i + 1)
            End If
        Next

        ' Vertical range is the smallest even number at or over the peak, times 10; a peak of 7.3
        ' gives 8 and yaxis = 80.
        For i = 2 To 5000 Step 2
            If i * 1.0# >= max Then
                yaxis = i * 10
                Exit For
            End If
        Next i

        time_cnt = 0
        For wv = 0 To 3600 Step 10
            If Int(twav_F.ws * twav_F.tim) <= wv Then
                time_cnt = wv
                Exit For
            End If
        Next wv

        ' Auto-range ends the window at the peak time rounded up; otherwise the typed end is used,
        ' capped at the record length rounded up.
        If Chk_d1501.Checked = True Then
            time_cnt = Int(time_axisMax + 0.999)
        Else
            time_cnt = Val(Txt_d1502.Text)
            If Int(twav_F.ws * twav_F.tim) < time_cnt Then
                time_cnt = Int(twav_F.ws * twav_F.tim + 0.999)
            End If
        End If

        Dim s As Integer
        s = Int(Val(Txt_d1501.Text))
        ' Subtracting the start s gives the window width, e.g. end 20 and s = 5 give 15 s, or 680
        ' / 15 = 45.3 px per second.
        time_cnt = time_cnt - s

        If (time_cnt > 0) Then

            ' Values are scaled by 10 against yaxis, so with yaxis = 80 a stress of 8 plots at 120
            ' - (115 / 80) * 80 = 5 px.
            axisMax_H = 680 / time_cnt
            axisMax_V = 115 / yaxis
            axis_H = 5
            axis_V = 120
            cnt = 0

            Pens.Color = Color.Black
            ' Drawing starts at sample CInt(s / tim), placed at x = 5; s = 5 and tim = 0.01 start
            ' at sample 500.
            For wv = CInt(s / twav_F.tim) To twav_F.ws - 2
                wx1 = cnt * twav_F.tim
                wx2 = (cnt + 1) * twav_F.tim
                x1 = CInt(axis_H + (axisMax_H * wx1))
                x2 = CInt(axis_H + (axisMax_H * wx2))
                y1 = CInt(axis_V - (axisMax_V * dat(wv) * 10))
                y2 = CInt(axis_V - (axisMax_V * dat(wv + 1) * 10))

                g.DrawLine(Pens, x1, y1, x2, y2)
                cnt = cnt + 1
            Next wv

            ' Reports the signed peak and its time, which is (index + 1) * tim.
            g.DrawString("最大値 " & Format(max_val, "0.000") & "kN/m2", txtType, Brushes.Black, CInt(550), CInt(10))
            g.DrawString("  時間 " & Format(time_axisMax, "") & "sec", txtType, Brushes.Black, CInt(550), CInt(24))


            

            ' In the 0.6 mode the half-wave count repeats Dialog5_Load's pre-peak count.
            ' time_axisMax / tim - 1 is the sample just before the peak.
            If Opb_d1501.Checked Then
                g.DrawString("  x0.6 " & Format((max_val * 0.6), "0.000") & "kN/m2", txtType, Brushes.Red, CInt(550), CInt(38))

                Dim kbn As Boolean, wv_cnt As Integer
                kbn = False : wv_cnt = 0
                For wv = 0 To (time_axisMax / twav_F.tim) - 1
                    If max_val >= 0 Then
                        If max_val * 0.6 <= dat(wv) And kbn = False Then
                            kbn = True
                            wv_cnt = wv_cnt + 1
                        End If
                    Else
                        If max_val * 0.6 >= dat(wv) And kbn = False Then
                            kbn = True
                            wv_cnt = wv_cnt + 1
                        End If
                    End If
                    If wv < twav_F.ws - 1 Then
                        If dat(wv) >= 0 And dat(wv + 1) < 0 Then
                            kbn = False
                        End If
                        If dat(wv) < 0 And dat(wv + 1) >= 0 Then
                            kbn = False
                        End If
                    End If
                Next wv

                If kbn = True Then wv_cnt = wv_cnt - 1

                Dim wave_type As String
                If wv_cnt <= 2 Then
                    wave_type = "衝撃型"
                Else
                    wave_type = "振動型"
                End If

               
                g.DrawString("波形タイプ：" & wave_type, txtType, Brushes.Black, CInt(10), CInt(10))


                ' A solid red line marks 0.6 * peak on the peak's side, and a dotted line marks
                ' its mirror on the other side.
                x1 = 5 : x2 = 685
                y1 = CInt(axis_V - axisMax_V * max_val * 0.6 * 10) : y2 = y1
                Pens.Color = Color.Red
                Pens.DashStyle = Drawing2D.DashStyle.Solid
                g.DrawLine(Pens, x1, y1, x2, y2)

                y1 = CInt(axis_V - axisMax_V * max_val * 0.6 * 10 * -1)
                Pens.DashStyle = Drawing2D.DashStyle.Dot
                g.DrawLine(Pens, x1, y1, x2, y1)
                Pens.DashStyle = Drawing2D.DashStyle.Solid
            Else

                ' In the 0.65 mode magnitudes are compared, so half-waves of either sign count
                ' over the whole record.
                g.DrawString(" x0.65 " & Format((max_val * 0.65), "0.000") & "kN/m2", txtType, Brushes.Red, CInt(550), CInt(38))


                Dim kbn As Boolean, wv_cnt As Integer
                kbn = False : wv_cnt = 0
                ' Counts half-waves reaching 0.65 of |peak| over the whole record and keeps the
                ' largest |value| of each in peek, which is enlarged when needed.
                For wv = 0 To twav_F.ws - 1
                    If Math.Abs(max_val) * 0.65 <= Math.Abs(dat(wv)) And kbn = False Then
                        kbn = True
                        wv_cnt = wv_cnt + 1
                        ' The 101st half-wave grows peek to 101 elements, so each new half-wave
                        ' gets one slot.
                        If wv_cnt > peek.Length Then ReDim Preserve peek(wv_cnt - 1)
                        peek(wv_cnt - 1) = Math.Abs(dat(wv))
                    End If
                    If wv < twav_F.ws - 1 Then
                        If dat(wv) >= 0 And dat(wv + 1) < 0 Then
                            kbn = False
                        End If
                        If dat(wv) < 0 And dat(wv + 1) >= 0 Then
                            kbn = False
                        End If
                    End If

                    If kbn = True Then
                        ' While kbn stays true, later samples of the same half-wave raise its
                        ' stored value; samples 6.6, 7.2, 6.9 leave 7.2.
                        If peek(wv_cnt - 1) < Math.Abs(dat(wv)) Then
                            peek(wv_cnt - 1) = Math.Abs(dat(wv))
                        End If
                    End If

                Next wv

                g.DrawString("0.65τmaxの波数：" & wv_cnt.ToString(), txtType, Brushes.Black, CInt(10), CInt(10))

                ' The count is left in pcnt for the handler that called stras_disp, which lists
                ' peek(0) to peek(pcnt - 1).
                pcnt = wv_cnt

                x1 = 5 : x2 = 685
                y1 = CInt(axis_V - axisMax_V * max_val * 0.65 * 10) : y2 = y1
                Pens.Color = Color.Red
                Pens.DashStyle = Drawing2D.DashStyle.Solid
                g.DrawLine(Pens, x1, y1, x2, y2)

                y1 = CInt(axis_V - axisMax_V * max_val * 0.65 * 10 * -1)
                Pens.DashStyle = Drawing2D.DashStyle.Dot
                g.DrawLine(Pens, x1, y1, x2, y1)
                Pens.DashStyle = Drawing2D.DashStyle.Solid

            End If
            Pic_せん断時刻歴.Refresh()
        End If
        txtType.Dispose()
        Pens.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the frame, time ticks and stress ticks around the plot on a gray background. It
    ''' recomputes yaxis and the window exactly as the plot does, so the ticks line up with the plot
    ''' once it is pasted at (68, 27).
    ''' </summary>
    Private Sub myPainting_せん断時刻歴軸値(ByVal g As System.Drawing.Graphics)

        Dim cdraw As String
        Dim i As Integer
        Dim time_axisMax As Double, yaxis As Double, max_val As Double
        Dim txtType As Font
        Dim Pens As New Pen(Color.Black)
        Dim wv As Integer
        Dim time_cnt As Long
        Dim x1 As Integer, x2 As Integer, y1 As Integer, y2 As Integer
        Dim axisMax_H As Double, axisMax_V As Double
        Dim axis_H As Double, axis_V As Double

        Dim max As Double

        txtType = New Font("ＭＳ ゴシック", 9)
        g.Clear(Color.Gainsboro)
        g.DrawLine(Pens, 0, 0, 775, 0)
        g.DrawLine(Pens, 775, 0, 775, 0 + 308 + 1)
        g.DrawLine(Pens, 775, 0 + 308 + 1, 0, 0 + 308 + 1)
        g.DrawLine(Pens, 0, 0 + 308 + 1, 0, 0)
        Pic_せん断時刻歴軸値.Refresh()

        If (dcnt_F.ws <= 1) Then
            txtType.Dispose()
            Pens.Dispose()
            Exit Sub
        End If
        max = 0
        yaxis = 0
        For i = 0 To twav_F.ws - 1
            If max < Math.Abs(dat(i)) Then
                max = Math.Abs(dat(i))
                max_val = dat(i)
                time_axisMax = twav_F.tim * (i + 1)
            End If
        Next

        For i = 2 To 5000 Step 2
            If i * 1.0# >= max Then
                yaxis = i * 10
                Exit For
            End If
        Next i

        time_cnt = 0
        For wv = 0 To 3600 Step 10
            If Int(twav_F.ws * twav_F.tim) <= wv Then
                time_cnt = wv
                Exit For
            End If
        Next wv

        If Chk_d1501.Checked = True Then
            time_cnt = Int(time_axisMax + 0.999)
        Else
            time_cnt = Val(Txt_d1502.Text)
            If Int(twav_F.ws * twav_F.tim) < time_cnt Then
                time_cnt = Int(twav_F.ws * twav_F.tim + 0.999)
            End If
        End If

        Dim s As Integer
        s = Int(Val(Txt_d1501.Text))
        time_cnt = time_cnt - s

        If (time_cnt > 0) Then

            ' 680 px span the window, starting at x = 73, which is plot x = 5 plus the 68 offset.
            axisMax_H = (607 + 73) / time_cnt
            axisMax_V = 115 / yaxis
            axis_H = 65
            axis_V = 147 + 122
            wv = 10
            ' Time ticks fall every second for windows up to 10 s, every 5 s up to 30 s, and every
            ' 10 s beyond that; the labels add s back, so they show absolute time.
            If time_cnt <= 10 Then
                wv = 1
            ElseIf time_cnt <= 30 Then
                wv = 5
            End If
            Pens.Color = Color.Black
            For i = 0 To time_cnt Step wv

                x1 = CInt(73 + (axisMax_H * i))
                x2 = CInt(73 + (axisMax_H * i))
                y1 = CInt(axis_V)
                y2 = CInt(axis_V + 7)

                g.DrawLine(Pens, x1, y1, x2, y2)
                ' Pads the label to five characters so the numbers right-align under their ticks.
                g.DrawString(Space(5 - Len(Format(i + s, "###0"))) & (i + s).ToString, txtType, Brushes.Black, CInt(x1 - 26), CInt(y2 + 2))

            Next i
            g.DrawString("(秒)", txtType, Brushes.Black, CInt(745), CInt(y2 + 14))

            ' Stress ticks step 20 up to yaxis 100, 100 up to 500, and 250 above that, in the ×10
            ' units.
            If Int(yaxis) <= 100 Then
                wv = 20
            ElseIf Int(yaxis) <= 500 Then
                wv = 100
            Else
                wv = 250
            End If

            For i = 0 To (yaxis) Step wv
                x1 = CInt(axis_H)
                x2 = CInt(axis_H - 7)
                y1 = CInt(147 - (axisMax_V * i))
                y2 = y1
                g.DrawLine(Pens, x1, y1, x2, y2)
                ' Labels divide by 10 to undo the plot's scaling: yaxis 80 gives ticks labelled 0,
                ' 2, 4, 6 and 8 kN/m2, with zero at y = 147.
                cdraw = Space(5 - Len(Format(i * 0.1, "####0"))) & (i * 0.1).ToString
                g.DrawString(cdraw, txtType, Brushes.Black, CInt(x2 - 34), CInt(y2 - 5))

            Next i
            ' Mirrors the stress ticks below zero with negative labels.
            For i = 0 To -(yaxis) Step -wv
                x1 = CInt(axis_H)
                x2 = CInt(axis_H - 7)
                y1 = CInt(147 - (axisMax_V * i))
                y2 = y1
                g.DrawLine(Pens, x1, y1, x2, y2)
                cdraw = Space(5 - Len(Format(i * 0.1, "####0"))) & (i * 0.1).ToString
                g.DrawString(cdraw, txtType, Brushes.Black, CInt(x2 - 34), CInt(y2 - 5))
            Next
            g.DrawString("(kN/m2)", txtType, Brushes.Black, CInt(x1 - 35), CInt(13))


            g.DrawLine(Pens, 65, 32, 65, 262)
            g.DrawLine(Pens, 73, 269, 753, 269)
            Pic_せん断時刻歴軸値.Refresh()
        End If
        txtType.Dispose()
        Pens.Dispose()
    End Sub


    ''' <summary>
    ''' Switching modes clears the list and pcnt and redraws. Nothing happens when no point is
    ''' selected.
    ''' </summary>
    Private Sub Opb_d1501_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opb_d1501.CheckedChanged

        Dim cnt1 As Integer
        Dim str As String
        str = ""

        pcnt = 0
        TextBox1.Text = ""

        If (Cmb_d1501.Items.Count = 0 Or Cmb_d1501.SelectedIndex < 0) Then
            Exit Sub
        End If
        cnt1 = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        stras_read(cnt1)
        stras_disp(cnt1)

        Label1.Text = "No." & cnt1.ToString & " せん断応力時刻歴"
        If (Opb_d1502.Checked = True And pcnt > 0) Then

            For i As Integer = 0 To pcnt - 1
                str = str & Format(i + 1, "") & " , " & Format(peek(i), "##0.000") & " kN/m2" & vbNewLine
            Next
            TextBox1.Text = str
        End If

    End Sub

    ''' <summary>
    ''' A new start time redraws the selected point with the shifted window.
    ''' </summary>
    Private Sub Txt_d1501_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_d1501.TextChanged

        Dim cnt1 As Integer

       
        If (Cmb_d1501.Items.Count = 0 Or Cmb_d1501.SelectedIndex < 0) Then
            Exit Sub
        End If
        cnt1 = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        stras_read(cnt1)
        stras_disp(cnt1)

        Label1.Text = "No." & cnt1.ToString & " せん断応力時刻歴"
        
    End Sub

    ''' <summary>
    ''' A new end time redraws the selected point. This also runs when stras_read itself fills in
    ''' the default end.
    ''' </summary>
    Private Sub Txt_d1502_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_d1502.TextChanged

        Dim cnt1 As Integer

        If (Cmb_d1501.Items.Count = 0 Or Cmb_d1501.SelectedIndex < 0) Then
            Exit Sub
        End If
        cnt1 = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        stras_read(cnt1)
        stras_disp(cnt1)

        Label1.Text = "No." & cnt1.ToString & " せん断応力時刻歴"

    End Sub

    ''' <summary>
    ''' With auto-range on, the end comes from the peak time, so the end-time box is disabled; it is
    ''' enabled again when auto-range is off.
    ''' </summary>
    Private Sub Chk_d1501_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_d1501.CheckedChanged

        Dim cnt1 As Integer

        If (Cmb_d1501.Items.Count = 0 Or Cmb_d1501.SelectedIndex < 0) Then
            Exit Sub
        End If
        cnt1 = Val(Cmb_d1501.Items(Cmb_d1501.SelectedIndex))
        stras_read(cnt1)
        stras_disp(cnt1)

        If Chk_d1501.Checked = True Then
            Txt_d1502.Enabled = False
        Else
            Txt_d1502.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Selects the item whose value is 1 if point 1 is listed. That raises SelectedIndexChanged,
    ''' which draws it.
    ''' </summary>
    Private Sub Dialog5_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Cmb_d1501.SelectedItem = 1
    End Sub

    ''' <summary>
    ''' Writes every point's shear series to a Shift_JIS CSV file: a title line, then one row per
    ''' sample with its time and one value per point.
    ''' </summary>
    Private Sub Btn_d1501_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_d1501.Click
        Dim dat As String
        Dim i As Integer
        Dim mt_no As Integer
        Dim wv As Long
        Dim ofn As String
        Dim FOut As System.IO.StreamWriter
        Dim no As Integer

        ' Cancel and any error jump to L0, which reports any error, closes the file and restores
        ' the working directory.
        On Error GoTo L0

        ' The SaveFileDialog on Form1 is reused, preset to an empty initial directory, a default
        ' name and a CSV filter.
        Form1.SaveFileDialog2.InitialDirectory = ""
        Form1.SaveFileDialog2.FileName = "無題.csv"
        Form1.SaveFileDialog2.Filter = "波形ﾌｧｲﾙ(*.csv)|*.csv"

        If Form1.SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            GoTo L0
        End If


        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ofn = Form1.SaveFileDialog2.FileName
        ' False opens the file for overwrite rather than append.
        FOut = My.Computer.FileSystem.OpenTextFileWriter(ofn, False, System.Text.Encoding.GetEncoding("shift_jis"))

        FOut.WriteLine("せん断応力時刻歴")

        For wv = 0 To twav_F.ws - 1

            ' Row time is tim * wv, so the first row is 0.000, e.g. "0.010,1.23,..." for the
            ' second sample.
            dat = Format(twav_F.tim * wv, "0.000")

            For no = 0 To dcnt_F.cal_ns - 1
                ' Takes the first layer index whose depth test exceeds 0.0001, or dsou_cnt_F if
                ' none does, as stras_read does.
                mt_no = dsou_cnt_F
                For i = 0 To dsou_cnt_F - 1
                    If (dsou_F(0).hl - deki_F(no).snd - mslv_F(i + 1)) > 0.0001 Then
                        mt_no = i
                        Exit For
                    End If
                Next i
                dat = dat & "," & Format(ssendan_F(mt_no, wv), "")
            Next no

            FOut.WriteLine(dat)

        Next wv
        FOut.Close()

        MsgBox(ofn & "を作成しました", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "確認")

        Exit Sub

L0:     If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Exclamation, "確認")
        If FOut IsNot Nothing Then FOut.Close()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

    End Sub

    ''' <summary>
    ''' The first click after focus selects all the text; Select_Mode is shared by both boxes and
    ''' cleared on LostFocus, so later clicks place the caret normally.
    ''' </summary>
    Private Sub Txt_d1501_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Txt_d1502.MouseDown, Txt_d1501.MouseDown
        Dim txt As TextBox

        txt = DirectCast(sender, TextBox)

        If Select_Mode = False Then
            txt.SelectAll()
            Select_Mode = True
        End If

    End Sub

    ''' <summary>
    ''' Clearing the flag lets the next click into either box select all again.
    ''' </summary>
    Private Sub Txt_d1501_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_d1502.LostFocus, Txt_d1501.LostFocus
        Dim txt As TextBox

        txt = DirectCast(sender, TextBox)
        Select_Mode = False
    End Sub

    Private Sub Opb_d1502_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opb_d1502.CheckedChanged

    End Sub

End Class
