' Prepares the main form on first load, in a fixed order. It reads a flag from a key file in the
' working directory, uses it to choose the program number and pass name, and picks a licence path
' from the network mode. Next it warns about expiry and checks external menus. It then gives every
' chart picture box a bitmap of its own size, resets the shared calculation data and loads the
' default input. After that it positions the tab panels and lays out ten grids: five take input
' and five are read-only result views. It ends by setting the title, the save name, the
' recent-file list, the wave path and drag-and-drop on two buttons.
Imports Vb_DYNEQ7_SUB.HaspChk
Imports System.IO
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles MyBase.Load, so it runs once, before the form is first shown. Nothing here is
    ''' repeated on resize, so the chart bitmaps and grid widths keep the sizes computed in this
    ''' method.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' i is reused as the loop counter for the doms array and for every column and row loop in
        ' the grid setup below.
        Dim i As Integer
        ' Opened only when the key file is found, and closed again before the flag is used.
        Dim fs As System.IO.StreamReader
        ' The stored window state starts as Normal and the auto switch starts off, so a new
        ' session never begins in automatic mode.
        preWindowState = FormWindowState.Normal
        AUTO_SW = False

        ' コマンドラインの取得
        CmdLine = Trim(Command())
        ' The web licence object is created on every start, although only the web branch of the
        ' Select further down calls it in this method.
        g_WebLicense = New AECLicense2.Class1()

        ' KEYファイルの読込み
        Dim pdir As String = Dir("AECPRO.KEY")
        ' Dir returns an empty string when AECPRO.KEY is not in the current directory. A missing
        ' file therefore gives FLIPNAVI = 0, the same result as a file with fewer than three
        ' lines.
        If Len(pdir) = 0 Then
            FLIPNAVI = 0
        Else
            'ファイル読込み
            fs = My.Computer.FileSystem.OpenTextFileReader("AECPRO.KEY", System.Text.Encoding.GetEncoding("shift_jis"))
            ' The file is decoded as Shift_JIS. The first line is read and discarded without any
            ' check of its content.
            fs.ReadLine()    ' ヘッダ

            ' Each EndOfStream test guards the next ReadLine. A file holding only the header line
            ' stops here with FLIPNAVI = 0.
            If fs.EndOfStream Then
                FLIPNAVI = 0
            Else
                ' The second line is also read and thrown away; only the third line matters.
                fs.ReadLine() ' バージョン

                ' Val reads the leading number of the third line and gives 0 for text that does
                ' not start with one. A third line of "1" gives FLIPNAVI = 1, while "abc" or a
                ' blank line gives 0.
                If fs.EndOfStream Then
                    FLIPNAVI = 0
                Else
                    ' FLIPNAVI フラグ
                    FLIPNAVI = CInt(Val(fs.ReadLine))
                End If
            End If
            fs.Close()
        End If

        ' Only FLIPNAVI = 0 picks 207, 102 and the first pass name. Any other value, for example 1
        ' or 2, picks 208, 103 and the second. ProgramNum and gPassName are the values handed to
        ' every web licence call below.
        If FLIPNAVI = 0 Then
            ProgramNum = 207
            ProgramNum_old = 102
            gPassName = "WJOS2"
        Else
            ProgramNum = 208
            ProgramNum_old = 103
            gPassName = "WJOF2"
        End If
        ' HASPのネット時の起動モード取得
        GetNetMode()
        ' A net mode of 99 is turned into 2, which the Select below treats as web authentication.
        If NetMode = 99 Then
            NetMode = 2
        End If
        ' After this line NetMode is -1, 2 or whatever other value GetNetMode set. For example,
        ' GetNetMode setting 1 leaves NetMode at -1, which the Select sends to Case Else with
        ' SP_MODE = -1.
        If NetMode = 0 Or NetMode = 1 Then NetMode = -1
        ' ユーザー名、PC台数取得
        g_UserName = basOpeReg.GetRegValue("Software\GARDENIA Applications\GARDENIALicense2", "NAME")
        ' The name and PC number come from the base registry key; the user ID, the PDC word value
        ' and PKEY come from its subkey. These are the identity values passed to the web login,
        ' date, lock and avoid calls.
        g_UserID = basOpeReg.GetRegValue("Software\GARDENIA Applications\GARDENIALicense2\Wdyn_xxx", "UID")
        g_PDC = basOpeReg.GetRegWORD("Software\GARDENIA Applications\GARDENIALicense2\Wdyn_xxx", "PDC")
        g_UserPass = basOpeReg.GetRegValue("Software\GARDENIA Applications\GARDENIALicense2\Wdyn_xxx", "PKEY")
        g_UserPcno = basOpeReg.GetRegValue("Software\GARDENIA Applications\GARDENIALicense2", "PCNO")

        ' SP_MODE holds the licence outcome for the rest of the program. The web branch sets it
        ' from login1 or NetKey_On, and Case Else forces -1.
        Select Case NetMode
            Case 0
                '-------------- ＨＡＳＰ認証 -----------------
                Sp_Pro_Env()
            Case 1
                ' funLogout runs before funLogin, and only the login result is kept in SP_MODE.
                SP_MODE = funLogout()
                SP_MODE = funLogin()

            Case 2
                '-------------- Web認証 -----------------
                SP_MODE = g_WebLicense.login1(ProgramNum, gPassName, Srial_No, g_UserID, g_UserPass, g_UserName, g_UserPcno, 1)
                If SP_MODE > 0 Then
                    ' The date call is made only after a successful login. It is given LMDate,
                    ' TDDate and g_ModeFlag along with the same identity values used for login1.
                    g_WebLicense.ymd(ProgramNum, gPassName, Srial_No, g_UserID, g_UserPass, g_UserName, LMDate, TDDate, g_ModeFlag)
                    ' NetKey_Avoid is asked only when lock returns True. Avoid runs only when
                    ' NetKey_Avoid also answers True, so a failed lock never releases sessions.
                    If g_WebLicense.lock(ProgramNum, gPassName, Srial_No, g_UserID, g_UserPass, g_UserName) Then
                        ' 回避措置取得
                        g_Avoid = NetKey_Avoid()
                        If g_Avoid = True Then
                            '排他中のセッションを全て解除
                            g_WebLicense.Avoid(ProgramNum, gPassName, Srial_No, g_UserID, g_UserPass, g_UserName)
                        End If
                    End If
                End If

                ' This test comes after the success block, so it matches only when login1 itself
                ' returned -99. NetKey_On's return value then replaces SP_MODE.
                If SP_MODE = -99 Then
                    SP_MODE = NetKey_On()
                End If
            Case Else
                ' Every mode other than 2 that reaches here ends with SP_MODE = -1.
                SP_MODE = -1
        End Select

        ' 期限切れ警告
        Call Expiry_Msg(Me)
        '外部メニューチェック
        Call Sp_Pro_Menu_Check()

        'Format設定
        bmap_材料特性 = New Bitmap(Pic_材料特性.Size.Width, Pic_材料特性.Size.Height)
        ' Each chart gets a bitmap exactly the size of its picture box at this moment, set as that
        ' box's Image, so drawing into the bmap_ field shows in the box. Resizing the box later
        ' does not resize the bitmap. A box with zero width or height would make New Bitmap throw.
        Pic_材料特性.Image = bmap_材料特性
        bmap_せん断ひずみ = New Bitmap(Pic_せん断ひずみ.Size.Width, Pic_せん断ひずみ.Size.Height)
        Pic_せん断ひずみ.Image = bmap_せん断ひずみ
        bmap_剛性比 = New Bitmap(Pic_剛性比.Size.Width, Pic_剛性比.Size.Height)
        Pic_剛性比.Image = bmap_剛性比
        bmap_減衰定数 = New Bitmap(Pic_減衰定数.Size.Width, Pic_減衰定数.Size.Height)
        Pic_減衰定数.Image = bmap_減衰定数
        bmap_柱状図 = New Bitmap(Pic_柱状図.Size.Width, Pic_柱状図.Size.Height)
        Pic_柱状図.Image = bmap_柱状図
        bmap_入力地震波 = New Bitmap(Pic_入力地震波.Size.Width, Pic_入力地震波.Size.Height)
        Pic_入力地震波.Image = bmap_入力地震波
        ' Most charts have a second picture box whose name ends in 軸値, with its own bitmap. The
        ' plot and its axis values are therefore drawn on separate surfaces that must be redrawn
        ' together.
        bmap_入力地震波軸値 = New Bitmap(Pic_入力地震波軸値.Size.Width, Pic_入力地震波軸値.Size.Height)
        Pic_入力地震波軸値.Image = bmap_入力地震波軸値
        bmap_入力応答スペクトル = New Bitmap(Pic_入力応答スペクトル.Size.Width, Pic_入力応答スペクトル.Size.Height)
        Pic_入力応答スペクトル.Image = bmap_入力応答スペクトル
        bmap_入力応答スペクトル軸値 = New Bitmap(Pic_入力応答スペクトル軸値.Size.Width, Pic_入力応答スペクトル軸値.Size.Height)
        Pic_入力応答スペクトル軸値.Image = bmap_入力応答スペクトル軸値
        bmap_出力地震波 = New Bitmap(Pic_出力地震波.Size.Width, Pic_出力地震波.Size.Height)
        Pic_出力地震波.Image = bmap_出力地震波
        bmap_出力地震波軸値 = New Bitmap(Pic_出力地震波軸値.Size.Width, Pic_出力地震波軸値.Size.Height)
        Pic_出力地震波軸値.Image = bmap_出力地震波軸値
        bmap_出力応答スペクトル = New Bitmap(Pic_出力応答スペクトル.Size.Width, Pic_出力応答スペクトル.Size.Height)
        Pic_出力応答スペクトル.Image = bmap_出力応答スペクトル
        bmap_出力応答スペクトル軸値 = New Bitmap(Pic_出力応答スペクトル軸値.Size.Width, Pic_出力応答スペクトル軸値.Size.Height)
        Pic_出力応答スペクトル軸値.Image = bmap_出力応答スペクトル軸値
        bmap_出力フーリエスペクトル = New Bitmap(Pic_出力フーリエスペクトル.Size.Width, Pic_出力フーリエスペクトル.Size.Height)
        Pic_出力フーリエスペクトル.Image = bmap_出力フーリエスペクトル
        bmap_出力フーリエスペクトル軸値 = New Bitmap(Pic_出力フーリエスペクトル軸値.Size.Width, Pic_出力フーリエスペクトル軸値.Size.Height)
        Pic_出力フーリエスペクトル軸値.Image = bmap_出力フーリエスペクトル軸値
        bmap_液状化予測 = New Bitmap(Pic_液状化予測.Size.Width, Pic_液状化予測.Size.Height)
        Pic_液状化予測.Image = bmap_液状化予測
        bmap_液状化予測軸値 = New Bitmap(Pic_液状化予測軸値.Size.Width, Pic_液状化予測軸値.Size.Height)
        Pic_液状化予測軸値.Image = bmap_液状化予測軸値
        bmap_せん断時刻歴 = New Bitmap(Pic_せん断時刻歴.Size.Width, Pic_せん断時刻歴.Size.Height)
        Pic_せん断時刻歴.Image = bmap_せん断時刻歴
        bmap_せん断時刻歴軸値 = New Bitmap(Pic_せん断時刻歴軸値.Size.Width, Pic_せん断時刻歴軸値.Size.Height)
        Pic_せん断時刻歴軸値.Image = bmap_せん断時刻歴軸値
        bmap_フィルター形状 = New Bitmap(Pic_フィルター形状.Size.Width, Pic_フィルター形状.Size.Height)
        Pic_フィルター形状.Image = bmap_フィルター形状
        bmap_フィルター軸値 = New Bitmap(Pic_フィルター軸値.Size.Width, Pic_フィルター軸値.Size.Height)
        Pic_フィルター軸値.Image = bmap_フィルター軸値

        'データの初期化
        dinf.Init()
        dfil.Init()
        dfil_F.Init()
        dfil_S.Init()
        dwav.Init()
        dwav_S.Init()
        dwav_F.Init()
        dwav_NS.Init()
        dwav_EW.Init()
        dwav_AS.Init()
        twav.Init()
        twav_S.Init()
        twav_F.Init()
        ' doms is indexed 0 to 10, so the array needs at least 11 elements; each one is reset in
        ' turn.
        For i = 0 To 10
            doms(i).Init()
        Next
        dacs.Init()
        dafs.Init()
        dafs_F.Init()
        dafs_S.Init()
        flip.Init()
        ' input_data(0) runs only after every structure above has been reset, so it always starts
        ' from initial values.
        Call input_data(0)

        ' タブの位置
        Tab_01.Location = New Point(324, 96)
        ' Tab_02 to Tab_09, except Tab_07, share the point (6, 96) and overlap exactly. Tab_01
        ' sits at (324, 96) and Tab_07 at (282, 270).
        Tab_02.Location = New Point(6, 96)
        Tab_03.Location = New Point(6, 96)
        Tab_04.Location = New Point(6, 96)
        Tab_05.Location = New Point(6, 96)
        Tab_06.Location = New Point(6, 96)
        Tab_07.Location = New Point(282, 270)          ' 液状化判定・修正液状化強度比の計算
        Tab_08.Location = New Point(6, 96)
        Tab_09.Location = New Point(6, 96)

        ' All the overlapping panels are hidden here. Tab_01 and Tab_07 keep the visibility they
        ' already had, so they are the only candidates shown on start.
        Tab_02.Visible = False
        Tab_03.Visible = False
        Tab_04.Visible = False
        Tab_05.Visible = False
        Tab_06.Visible = False
        Tab_08.Visible = False
        Tab_09.Visible = False

        ' Every grid follows the same order. Set_GridofRowCount_TxtAll must create the columns
        ' first, because the header, width and format lines after it index those columns. Rows are
        ' then counted and sized, and the width is computed last from the column count.
        With AeC_GRID1
            .BorderStyle = BorderStyle.None      '外枠無し
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(2)

            ' ヘッダ設定
            .Columns(0).HeaderText = "層厚(m)"
            .Columns(1).HeaderText = "せん断波速度(m/sec)"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Header resizing is turned off so that the fixed ColumnHeadersHeight set next is kept
            ' when the user drags the header border.
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 40

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                ' ColumnCount is 2 here, so both columns get 90 pixels.
                .Columns(i).Width = 90
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 100       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                ' The loop runs once per row, so all 100 rows are set to 20 pixels individually.
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 60

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 90 + 18

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            ' Both columns use "#0.000", with at least one integer digit and three decimals; for
            ' example, 2.5 shows as 2.500. The width set above works out to 60 + 2 × 90 + 18 = 258
            ' pixels: row header, both columns and 18 extra.
            Call .Set_KetaMoji(1, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' Selecting cell (0, 0) and then clearing the cell and row selection leaves a current
            ' cell with nothing highlighted. Any exception from this is caught and ignored, so
            ' loading carries on.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0
        End With

        With AeC_GRID2
            .BorderStyle = BorderStyle.None      '外枠無し
            ' AeC_GRID2 repeats AeC_GRID1's setup line for line, so a change to one usually needs
            ' the same change in the other.
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(2)

            ' ヘッダ設定
            .Columns(0).HeaderText = "層厚(m)"
            ' Same two-column layout as AeC_GRID1, also 258 px wide.
            .Columns(1).HeaderText = "せん断波速度(m/sec)"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 40

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                .Columns(i).Width = 90
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 100       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 60

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 90 + 18

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(1, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' Same selection reset as AeC_GRID1; a failure here is also swallowed.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0
        End With

        With AeC_GRID3
            .BorderStyle = BorderStyle.None      '外枠無し
            ' Ten columns are created here, and the header lines below index all of them, 0 to 9.
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(10)     ' Ver1.6.2 2010.06.12

            ' ヘッダ設定
            .Columns(0).HeaderText = "層上限標高(m)"
            .Columns(1).HeaderText = "空中重量湿潤・飽和(kN/m3)"
            .Columns(2).HeaderText = "水中重量(kN/m3)"
            .Columns(3).HeaderText = "せん断波速度(m/sec)"
            .Columns(4).HeaderText = "材料特性"
            .Columns(5).HeaderText = "散乱減衰"
            .Columns(6).HeaderText = "ﾚｰﾚｰ減衰　α"
            .Columns(7).HeaderText = "ﾚｰﾚｰ減衰　β"
            .Columns(8).HeaderText = "静止土圧係数"
            .Columns(9).HeaderText = "層分割厚(m)"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 60

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                ' Each of the ten columns is 84 pixels wide, so the width set later is 50 + 10 ×
                ' 84 + 18 = 908 pixels.
                .Columns(i).Width = 84
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 100       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 50

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 84 + 18

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            ' Most columns show three decimals. Columns 4 and 5 use "#0", so whole numbers only;
            ' for example, 3.7 would show as 4.
            Call .Set_KetaMoji(1, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(2, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(3, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(4, "#0", True)               ' ○:コード
            Call .Set_KetaMoji(5, "#0", True)               ' ○:コード
            Call .Set_KetaMoji(6, "#0.000", True)           ' ○:コード
            ' Column 7 keeps five decimals, so 0.0012 shows as 0.00120 instead of being cut to
            ' 0.001.
            Call .Set_KetaMoji(7, "#0.00000", True)         ' ○:コード 'Ver1.5.5
            Call .Set_KetaMoji(8, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(9, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' The same guarded selection reset is used, so the first cell is current but not
            ' highlighted.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0
        End With

        With AeC_GRID4
            .BorderStyle = BorderStyle.None      '外枠無し
            ' Three columns are created here; the header lines below fill indexes 0 to 2.
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(3)

            ' ヘッダ設定
            .Columns(0).HeaderText = "せん断ひずみ"
            .Columns(1).HeaderText = "せん断剛性比"
            .Columns(2).HeaderText = "減衰定数"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 50

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                ' Each column is 84 pixels wide: 50 + 3 × 84 + 18 gives a grid width of 320
                ' pixels.
                .Columns(i).Width = 84
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 100       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 50

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 84 + 18

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000000", True)           ' ○:コード
            ' Column 0 above uses six decimals, so a value such as 0.0001 shows as 0.000100.
            ' Columns 1 and 2 show three decimals.
            Call .Set_KetaMoji(1, "#0.000", True)              ' ○:コード
            Call .Set_KetaMoji(2, "#0.000", True)              ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' The guarded selection reset again clears any highlight on the first cell.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0
        End With

        With AeC_GRID5
            .BorderStyle = BorderStyle.None      '外枠無し
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(5)

            ' Column 4 becomes a drop-down whose two choices are separated by "|". This happens
            ' right after the columns are created and before any header or format is applied.
            .Set_GridofCol_ComboBox(4, "する|しない")

            ' ヘッダ設定
            .Columns(0).HeaderText = "深度" & ControlChars.Cr & ControlChars.Lf & "（m）"
            ' A CrLf inside a header text splits it over lines. The first and third to fourth
            ' headers take two lines, which the 40-pixel header height below holds.
            .Columns(1).HeaderText = "N値"
            .Columns(2).HeaderText = "細粒分" & ControlChars.Cr & ControlChars.Lf & "含有率（%）"
            .Columns(3).HeaderText = "塑性指数" & ControlChars.Cr & ControlChars.Lf & "IP"
            .Columns(4).HeaderText = "液状化判定"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 40

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                .Columns(i).Width = 88
            Next
            ' Column 4 is left-aligned, overriding the centred default, because it holds the
            ' drop-down text.
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 100       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                ' All 100 rows get a height of 20 pixels. The width set below is 50 + 5 × 88 + 18
                ' = 508 pixels.
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 50

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 88 + 18

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            ' Column 1 shows one decimal, for example 12 shows as 12.0. Column 4 gets no number
            ' format because it holds the drop-down choice.
            Call .Set_KetaMoji(1, "#0.0", True)           ' ○:コード
            Call .Set_KetaMoji(2, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(3, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' The guarded selection reset clears the highlight; an exception is ignored.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0
        End With

        ' データグリッドビュー生成
        Dim font As New Font("ＭＳ ゴシック", 11.25F)
        ' The single font instance is shared by AeC_GRID6 to AeC_GRID10. These five grids
        ' are also set ReadOnly and only display results.
        With AeC_GRID6
            .BorderStyle = BorderStyle.None      '外枠無し
            ' This grid shows the eleven result columns and is made read-only at the end of its
            ' block.
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(11)     ' Ver1.6.2 2010.06.12
            ' The shared font is assigned straight after the columns exist, so every cell in this
            ' grid uses it.
            .DefaultCellStyle.Font = font

            ' ヘッダ設定
            .Columns(0).HeaderText = "深度" & ControlChars.Cr & ControlChars.Lf & "（m）"
            .Columns(1).HeaderText = "N値"
            .Columns(2).HeaderText = "等価N値" & ControlChars.Cr & ControlChars.Lf & "有効上載圧" & ControlChars.Cr & ControlChars.Lf & "（kN/m2）"
            .Columns(3).HeaderText = "等価加速度" & ControlChars.Cr & ControlChars.Lf & "有効上載圧" & ControlChars.Cr & ControlChars.Lf & "（kN/m2）"
            .Columns(4).HeaderText = "等価N値"
            .Columns(5).HeaderText = "等価N値" & ControlChars.Cr & ControlChars.Lf & "細粒分" & ControlChars.Cr & ControlChars.Lf & "補正"
            .Columns(6).HeaderText = "等価N値" & ControlChars.Cr & ControlChars.Lf & "加算補正"
            .Columns(7).HeaderText = "等価N値" & ControlChars.Cr & ControlChars.Lf & "再補正"
            .Columns(8).HeaderText = "最大せん" & ControlChars.Cr & ControlChars.Lf & "断応力" & ControlChars.Cr & ControlChars.Lf & "（kN/m2）"
            .Columns(9).HeaderText = "等価" & ControlChars.Cr & ControlChars.Lf & "加速度" & ControlChars.Cr & ControlChars.Lf & "（gal）"
            .Columns(10).HeaderText = "液状化" & ControlChars.Cr & ControlChars.Lf & "判定"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 60

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                ' Columns 1 and 4 are 68 pixels, columns 2 and 3 are 88, and the other seven are
                ' 76, totalling 844. The width formula below counts 11 × 76 = 836 and adds 8 to
                ' match: 50 + 836 + 18 + 8 = 912, the same as 50 + 844 + 18.
                If i = 1 Or i = 4 Then
                    .Columns(i).Width = 68
                ElseIf i > 1 And i < 4 Then
                    .Columns(i).Width = 88
                Else
                    .Columns(i).Width = 76
                End If
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 100       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                ' Rows are sized one by one, 100 of them at 20 pixels.
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 50

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 76 + 18 + 8

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            ' Column 1 shows one decimal and columns 2 to 9 show three. Column 10, the judgement
            ' text, gets no number format.
            Call .Set_KetaMoji(1, "#0.0", True)           ' ○:コード
            Call .Set_KetaMoji(2, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(3, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(4, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(5, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(6, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(7, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(8, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(9, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' Selecting and deselecting the first cell is still done on this read-only grid, so no
            ' cell appears selected on start.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0

            ' 入力不可
            .ReadOnly = True
        End With

        With AeC_GRID7
            .BorderStyle = BorderStyle.None      '外枠無し
            ' Nine result columns are created here and filled by the header lines below.
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(9)     ' Ver1.6.2 2010.06.12
            ' The same font object is shared with the other result grids, so changing it affects
            ' all of them.
            .DefaultCellStyle.Font = font

            ' ヘッダ設定
            .Columns(0).HeaderText = "深度" & ControlChars.Cr & ControlChars.Lf & "（m）"
            .Columns(1).HeaderText = "相対密度" & ControlChars.Cr & ControlChars.Lf & "Dr"
            .Columns(2).HeaderText = "冪指数" & ControlChars.Cr & ControlChars.Lf & "d1"
            .Columns(3).HeaderText = "有効波数" & ControlChars.Cr & ControlChars.Lf & "Nef"
            .Columns(4).HeaderText = "波形" & ControlChars.Cr & ControlChars.Lf & "補正係数" & ControlChars.Cr & ControlChars.Lf & "Cα"
            .Columns(5).HeaderText = "補正後" & ControlChars.Cr & ControlChars.Lf & "等価加速度" & ControlChars.Cr & ControlChars.Lf & "（gal）"
            .Columns(6).HeaderText = "再補正後" & ControlChars.Cr & ControlChars.Lf & "等価加速度" & ControlChars.Cr & ControlChars.Lf & "（gal）"
            .Columns(7).HeaderText = "波形タイプ"
            .Columns(8).HeaderText = "液状化判定"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 60

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                ' All nine columns are 88 pixels wide, so the width set later is 50 + 9 × 88 + 18
                ' = 860 pixels.
                .Columns(i).Width = 88
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 100       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 50

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 88 + 18

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(1, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(2, "#0.000", True)           ' ○:コード
            ' Column 3 shows one decimal, while columns 0 to 2 and 4 to 6 show three. Columns 7
            ' and 8 hold text and get no number format.
            Call .Set_KetaMoji(3, "#0.0", True)           ' ○:コード
            Call .Set_KetaMoji(4, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(5, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(6, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' The guarded selection reset also applies here; the grid becomes read-only
            ' afterwards.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0

            ' 入力不可
            .ReadOnly = True
        End With

        With AeC_GRID8
            .BorderStyle = BorderStyle.None      '外枠無し
            ' Seven columns are created here for the layer result values.
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(7)     ' Ver1.6.2 2010.06.12
            ' The shared font is applied to every cell of this grid.
            .DefaultCellStyle.Font = font

            ' ヘッダ設定
            .Columns(0).HeaderText = "層上限" & ControlChars.Cr & ControlChars.Lf & "標高" & ControlChars.Cr & ControlChars.Lf & "（m）"
            .Columns(1).HeaderText = "基準有効" & ControlChars.Cr & ControlChars.Lf & "拘束圧" & ControlChars.Cr & ControlChars.Lf & "σma'"
            .Columns(2).HeaderText = "せん断" & ControlChars.Cr & ControlChars.Lf & "弾性係数" & ControlChars.Cr & ControlChars.Lf & "Gma"
            .Columns(3).HeaderText = "密度 ρ" & ControlChars.Cr & ControlChars.Lf & "(kN/m3)"
            .Columns(4).HeaderText = "粘着力 c" & ControlChars.Cr & ControlChars.Lf & "(kN/m2)"
            .Columns(5).HeaderText = "内部" & ControlChars.Cr & ControlChars.Lf & "摩擦角" & ControlChars.Cr & ControlChars.Lf & "φ"
            .Columns(6).HeaderText = "せん断波速度" & ControlChars.Cr & ControlChars.Lf & "Vs"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 60

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                ' Column 2 is 108 pixels, columns 3 to 6 are 73 each and columns 0 and 1 are 78,
                ' totalling 556. The width formula below, 50 + 7 × 88 + 18 − 60 = 624, equals 50 +
                ' 556 + 18.
                If i = 2 Then
                    .Columns(i).Width = 108
                ElseIf i >= 3 Then
                    .Columns(i).Width = 73
                Else
                    .Columns(i).Width = 78
                End If
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 100       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 50

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 88 + 18 - 60

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            Call .Set_KetaMoji(1, "#0.000", True)           ' ○:コード
            ' Column 2 uses scientific notation with four decimals in the mantissa, so 12345 shows
            ' as 1.2345E+04.
            Call .Set_KetaMoji(2, "0.0000E+00", True)           ' ○:コード
            ' Columns 3 and 5 show two decimals and column 4 one, so 18.456 would show as 18.46 in
            ' column 3 and 18.5 in column 4.
            Call .Set_KetaMoji(3, "#0.00", True)           ' ○:コード
            Call .Set_KetaMoji(4, "#0.0", True)           ' ○:コード
            Call .Set_KetaMoji(5, "#0.00", True)           ' ○:コード
            Call .Set_KetaMoji(6, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' The guarded selection reset is used, as on the other grids, before the grid is made
            ' read-only.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0

            ' 入力不可
            .ReadOnly = True
        End With

        With AeC_GRID9
            .BorderStyle = BorderStyle.None      '外枠無し
            ' This grid has two columns with the same headers as AeC_GRID10.
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(2)   ' Ver1.6.2 2010.06.12
            .DefaultCellStyle.Font = font

            ' ヘッダ設定
            .Columns(0).HeaderText = "周期" & ControlChars.Cr & ControlChars.Lf & "（秒）"
            .Columns(1).HeaderText = "加速度応答" & ControlChars.Cr & ControlChars.Lf & "スペクトル" & ControlChars.Cr & ControlChars.Lf & "（gal）"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 60

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                ' Both columns are 100 pixels wide, and the row header is 70, so the width set
                ' later is 70 + 2 × 100 + 18 = 288 pixels.
                .Columns(i).Width = 100
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 991       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                ' The row count is 991, so this loop sets 991 row heights one at a time during
                ' load.
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 70

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 100 + 18

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            ' Both columns use three decimals; for example, a period of 0.02 shows as 0.020.
            Call .Set_KetaMoji(1, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            ' The selection reset is guarded like the others before the grid turns read-only.
            Try
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0

            ' 入力不可
            .ReadOnly = True
        End With

        With AeC_GRID10
            .BorderStyle = BorderStyle.None      '外枠無し
            ' AeC_GRID10 uses the same column count, widths, row count and formats as AeC_GRID9,
            ' so the two grids should be changed together.
            .AEC_LineMenuFlag = True
            ' Gridの列数設定
            Call .Set_GridofRowCount_TxtAll(2)    ' Ver1.6.2 2010.06.12
            ' Same shared font as the other result grids.
            .DefaultCellStyle.Font = font

            ' ヘッダ設定
            .Columns(0).HeaderText = "周期" & ControlChars.Cr & ControlChars.Lf & "（秒）"
            ' Same layout as AeC_GRID9: two columns, 991 rows, 288 px wide.
            .Columns(1).HeaderText = "加速度応答" & ControlChars.Cr & ControlChars.Lf & "スペクトル" & ControlChars.Cr & ControlChars.Lf & "（gal）"

            'ヘッダーセルの中央表示
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            '２行に設定
            .ColumnHeadersHeight = 60

            ' リスト幅の初期値設定
            For i = 0 To .ColumnCount - 1
                .Columns(i).Width = 100
            Next

            ' データグリッドコントロールの行数をｎに変更する
            .RowCount = 991       ' 行数設定 

            ' データグリッドビューの各行の高さを設定する
            For i = 0 To .RowCount - 1
                ' As with AeC_GRID9, this sets 991 row heights during load.
                .Rows(i).Height = 20 ' 各行の高さ設定(ピクセル単位)
            Next i

            ' リストの行ヘッダ幅設定
            .RowHeadersWidth = 70

            ' [データグリッドコントロールの外観スタイルセット] 
            .BorderStyle = BorderStyle.None      '外枠無し

            ' コントロール幅設定
            .Width = .RowHeadersWidth + .ColumnCount * 100 + 18

            ' 列:桁数設定
            Call .Set_KetaMoji(0, "#0.000", True)           ' ○:コード
            ' Both columns show three decimals, matching AeC_GRID9.
            Call .Set_KetaMoji(1, "#0.000", True)           ' ○:コード
            '---------------------------------------------------------------------------------------------------------------
            ' Version 1.7.0  2010.04.27 ,2010.04.30
            ' 続けて入力
            ' Windows7にて日本語入力(IME)がOFFになる不具合が発生した為、下記対応にて処置
            ' 参考　http://www.codeproject.com/KB/vb/Unexpected_IMEmode.aspx?df=90&fid=2007&mpp=25&noise=1&prof=False&sort=Position&view=Normal
            ' シーケンス番号
            .AEC_LineNoFlag = True         '列のシーケンス番号　Ver1.5.1
            .AEC_EnterFlg = True           'Enter
            Try
                ' The guarded selection reset is the last step before this grid is made read-only.
                .CurrentCell = .Item(0, 0)       ' F方向 Y3
                .CurrentCell.Selected = False
                .CurrentRow.Selected = False
            Catch ex As Exception
            End Try

            ' 現在行の反転表示の修復
            .AEC_RowCount = 0

            ' 入力不可
            .ReadOnly = True
        End With

        ' The title combines SystemVer with the untitled name, and the save dialog below starts
        ' from that same name, so a first save defaults to it.
        Me.Text = "照査用震度算出 Ver" & SystemVer & " - 無題"
        SaveFileDialog1.FileName = "無題"
        ' The menu check mark mirrors g_VerCheckFlag as it stands at load.
        MenuItem_NewVer.Checked = g_VerCheckFlag

        '最近使ったプロジェクト一覧を読込む
        Call GetRecentFiles()

        ' パスの設定
        wave_fname.Text = DYN_PATH

        ' ドラッグアンドドロップ可
        Btn_0400.AllowDrop = True
        ' AllowDrop is set on Btn_0400 and Btn_0401 only, so only these two buttons raise
        ' drag-and-drop events; other controls refuse drops.
        Btn_0401.AllowDrop = True

    End Sub

End Class
