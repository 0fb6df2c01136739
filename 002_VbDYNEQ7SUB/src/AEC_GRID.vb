'入力用グリッド（DataGridView）
'  AEC_RowCount : 使用中の行数。ユーザーの編集終了時にセルから数え直す（プログラムからの書込みでは数え直さない）
'  Set_GridofRowCount_TxtAll : 列数設定（テキスト列）
'  Set_KetaMoji : 列の数値書式（確定した文字を Format(Val(v), 書式) で書き直す）
'  Set_GridofCol_ComboBox : コンボボックス列（"a|b"、空の値も可）
Public Class AEC_GRID
    Inherits DataGridView

    Public Property AEC_Cell_Col_Flg As Boolean
    Public Property AEC_Cell_EditFlg As Boolean
    Public Property AEC_Cell_MAX_Value As Double
    Public Property AEC_Cell_MIN_Value As Double
    Public Property AEC_CellBackColorNotEdit As Color
    Public Property AEC_CellColorCheckOn As Color
    Public Property AEC_CellForeColorNotEdit As Color
    Public Property AEC_CellPst_ReadOnlyFlg As Boolean
    Public Property AEC_EnterFlg As Boolean             '最終セルでEnter→先頭行に移動
    Public Property AEC_GridName As String
    Public Property AEC_Gyo_CFlg As Boolean
    Public Property AEC_Gyo_Nmax As Integer
    Public Property AEC_HelpMsgCtl As Control
    Public Property AEC_HelpMsgFlag As Boolean
    Public Property Aec_Img_Click_Flg As Boolean
    Public Property AEC_Img_Enb_Change As Integer
    Public Property AEC_KeyCmdDelFlg As Boolean
    Public Property AEC_LeaveEv_Flg As Integer
    Public Property AEC_LineNoFlag As Boolean           '行番号を行ヘッダーに表示
    Public Property AEC_ReadOnly_Flg As Boolean
    ''' <summary>
    ''' Only Recount assigns this inside the class, so callers that fill cells in code must set it
    ''' themselves. Dialog10 does this after loading its rows.
    ''' </summary>
    Public Property AEC_RowCount As Integer             '使用中の行数
    Public Property AEC_SelectCellColor_Flg As Boolean
    Public Property AEC_Txt_Enb_Change As Integer

    Private m_LineMenuFlag As Boolean
    ''' <summary>
    ''' Maps a column index to the format string that OnCellEndEdit applies. Entries are keyed by
    ''' position, so they are cleared whenever the columns are rebuilt.
    ''' </summary>
    Private m_KetaMoji As New Dictionary(Of Integer, String)

    '行追加削除メニュー
    Public Property AEC_LineMenuFlag As Boolean
        Get
            Return m_LineMenuFlag
        End Get
        Set(value As Boolean)
            ' The menu is created only when no ContextMenuStrip exists. Turning the flag off
            ' removes whatever strip is attached, including one assigned elsewhere.
            m_LineMenuFlag = value
            If value Then
                If ContextMenuStrip Is Nothing Then
                    ContextMenuStrip = New ContextMenuStrip()
                    ContextMenuStrip.Items.Add("行挿入", Nothing, Sub() Line_Move(True))
                    ContextMenuStrip.Items.Add("行削除", Nothing, Sub() Line_Move(False))
                End If
            Else
                ContextMenuStrip = Nothing
            End If
        End Set
    End Property

    ' Gridの列数設定（全列テキスト）
    Public Sub Set_GridofRowCount_TxtAll(ByVal n As Integer)
        ' Clearing the columns also drops any combo columns. Clearing the format map keeps old
        ' formats from landing on the new columns at the same indices.
        Columns.Clear()
        m_KetaMoji.Clear()
        For i As Integer = 0 To n - 1
            Dim c As New DataGridViewTextBoxColumn()
            ' Sorting is disabled so rows stay in entry order, which Line_Move and Recount rely on
            ' when they work by row position.
            c.SortMode = DataGridViewColumnSortMode.NotSortable
            Columns.Add(c)
        Next
    End Sub

    ' 列の数値書式
    Public Sub Set_KetaMoji(ByVal col As Integer, ByVal fmt As String, ByVal flag As Boolean)
        ' A later call for the same column replaces its format. Passing False does not reset an
        ' alignment already set.
        m_KetaMoji(col) = fmt
        If flag Then Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ' コンボボックス列（項目は "a|b"）
    Public Sub Set_GridofCol_ComboBox(ByVal col As Integer, ByVal items As String)
        Dim old As DataGridViewColumn = Columns(col)
        Dim c As New DataGridViewComboBoxColumn()
        ' The leading blank item lets the user clear the cell. For example, "a|b" gives the items
        ' "", "a" and "b".
        c.Items.Add("")
        c.Items.AddRange(Split(items, "|"))
        c.HeaderText = old.HeaderText
        c.Width = old.Width
        c.SortMode = DataGridViewColumnSortMode.NotSortable
        ' The old column is replaced, so the cells of the new column start without values. Any
        ' format stored for this index still applies.
        Columns.RemoveAt(col)
        Columns.Insert(col, c)
    End Sub

    ' 現在のグリッドの状態を保存（行番号の書き直し）
    Public Sub Set_GridofCellEditData()
        ' Only the header numbers are rewritten from the current AEC_RowCount. Nothing is
        ' recounted here.
        Set_LineNo()
    End Sub

    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        Dim fmt As String = Nothing
        If e.RowIndex >= 0 AndAlso m_KetaMoji.TryGetValue(e.ColumnIndex, fmt) Then
            Dim v As Object = Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            ' Val reads leading digits and Format rewrites them. With "#0.000", the text "1.5"
            ' becomes "1.500", "12abc" becomes "12.000" and "abc" becomes "0.000". Blank cells
            ' stay blank.
            If v IsNot Nothing AndAlso Trim(CStr(v)) <> "" Then Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(v), fmt)
        End If
        ' The count is updated before the base raises CellEndEdit, so handlers such as Dialog8's
        ' see the new AEC_RowCount.
        Recount()
        MyBase.OnCellEndEdit(e)
    End Sub

    'テキストセルの値はここで描く（Mono は行の高さがフォントの 1 行より低いセルの文字を描かない）
    Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
        MyBase.OnCellPainting(e)
        ' Header cells and non-text columns such as combo columns keep the base painting.
        If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn Then Exit Sub
        ' The background, border and selection are painted here, but not the text, which is drawn
        ' below.
        e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
        Dim a As Integer = e.CellStyle.Alignment     '&H222 中央、&H444 右、&H7 上、&H700 下
        ' Alignment bits pick the flags. For example, MiddleRight (&H40) matches &H444, giving
        ' Right, and matches neither &H7 nor &H700, giving VerticalCenter.
        Dim flags As TextFormatFlags = TextFormatFlags.NoClipping Or TextFormatFlags.NoPrefix Or
            If(a And &H222, TextFormatFlags.HorizontalCenter, If(a And &H444, TextFormatFlags.Right, TextFormatFlags.Left)) Or
            If(a And &H7, TextFormatFlags.Top, If(a And &H700, TextFormatFlags.Bottom, TextFormatFlags.VerticalCenter))
        Dim sel As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
        TextRenderer.DrawText(e.Graphics, CStr(e.FormattedValue), e.CellStyle.Font, e.CellBounds, If(sel, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), flags)
        ' Handled stops the base from painting the cell again over the drawn text.
        e.Handled = True
    End Sub

    Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
        If TypeOf Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            ' Data errors in combo columns, such as a value missing from Items, are swallowed with
            ' no dialog.
            e.ThrowException = False
            Return
        End If
        MyBase.OnDataError(displayErrorDialogIfNoHandler, e)
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' Enter is caught here while a cell is being edited, and by ProcessDataGridViewKey while
        ' it is not.
        If AEC_EnterFlg AndAlso keyData = Keys.Enter Then Return Move_Next()
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If AEC_EnterFlg AndAlso e.KeyData = Keys.Enter Then Return Move_Next()
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    'Enter→右のセル、最終列→次の行、最終セル→先頭行
    Private Function Move_Next() As Boolean
        ' Returning False leaves Enter to the default handling when no cell is current.
        If CurrentCell Is Nothing Then Return False
        Dim c As Integer = CurrentCell.ColumnIndex + 1
        Dim r As Integer = CurrentCell.RowIndex
        If c >= ColumnCount Then
            c = 0
            r += 1
            ' This wraps to the top. With 2 columns and 100 rows, Enter at row 99, column 1 gives
            ' column 2, which is out of range, then row 100, which becomes row 0.
            If r >= RowCount Then r = 0
        End If
        ' EndEdit commits the cell first, so formatting and recounting run before the move.
        EndEdit()
        CurrentCell = Rows(r).Cells(c)
        Return True
    End Function

    '行挿入（True）／行削除（False）：行数は変えずにセルをずらす
    Private Sub Line_Move(ByVal ins As Boolean)
        If CurrentCell Is Nothing Then Exit Sub
        EndEdit()
        Dim r0 As Integer = CurrentCell.RowIndex
        Dim i As Integer, j As Integer
        If ins Then
            ' On insert, the grid keeps its row count, so the last row's values are lost. For
            ' example, rows A, B, C with an insert at row 1 become A, blank, B.
            For i = RowCount - 1 To r0 + 1 Step -1
                For j = 0 To ColumnCount - 1
                    Rows(i).Cells(j).Value = Rows(i - 1).Cells(j).Value
                Next
            Next
            For j = 0 To ColumnCount - 1
                Rows(r0).Cells(j).Value = ""
            Next
        Else
            For i = r0 To RowCount - 2
                For j = 0 To ColumnCount - 1
                    Rows(i).Cells(j).Value = Rows(i + 1).Cells(j).Value
                Next
            Next
            For j = 0 To ColumnCount - 1
                Rows(RowCount - 1).Cells(j).Value = ""
            Next
        End If
        ' Writes from code do not trigger OnCellEndEdit, so the count and header numbers are
        ' refreshed here.
        Recount()
    End Sub

    '使用中の行数を数え直す（値のある最後の行まで）
    Private Sub Recount()
        Dim n As Integer = 0
        For i As Integer = 0 To RowCount - 1
            For j As Integer = 0 To ColumnCount - 1
                Dim v As Object = Rows(i).Cells(j).Value
                ' The count runs to the last row with any non-blank cell, and blank rows in
                ' between still count. Filled rows 0 and 3 give 4. Exit For leaves only the column
                ' loop.
                If v IsNot Nothing AndAlso Trim(CStr(v)) <> "" Then
                    n = i + 1
                    Exit For
                End If
            Next
        Next
        AEC_RowCount = n
        Set_LineNo()
    End Sub

    Private Sub Set_LineNo()
        If Not AEC_LineNoFlag Then Exit Sub
        For i As Integer = 0 To RowCount - 1
            ' Rows at or past AEC_RowCount get a blank header.
            Rows(i).HeaderCell.Value = If(i < AEC_RowCount, CStr(i + 1), "")
        Next
    End Sub
End Class
