Option Strict Off
Option Explicit On

Imports AeCSupportProg
Imports BASE2
Imports System
Imports System.Math
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
    ''Windows フォーム デザイナでは、このメソッドの内容を変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle59.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID7.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle59
        Me.AeC_GRID7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle60.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle60.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID7.DefaultCellStyle = DataGridViewCellStyle60
        Me.AeC_GRID7.Location = New System.Drawing.Point(18, 12)
        Me.AeC_GRID7.Name = "AeC_GRID7"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle61.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle61.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID7.RowHeadersDefaultCellStyle = DataGridViewCellStyle61
        Me.AeC_GRID7.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AeC_GRID7.RowTemplate.Height = 18
        Me.AeC_GRID7.ShowCellToolTips = False
        Me.AeC_GRID7.Size = New System.Drawing.Size(384, 420)
        Me.AeC_GRID7.TabIndex = 48
        '
        'AeC_GRID8
        '
        Me.AeC_GRID8.AEC_Cell_Col_Flg = True
        Me.AeC_GRID8.AEC_Cell_EditFlg = True
        Me.AeC_GRID8.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID8.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID8.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID8.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID8.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID8.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID8.AEC_EnterFlg = False
        Me.AeC_GRID8.AEC_GridName = ""
        Me.AeC_GRID8.AEC_Gyo_CFlg = False
        Me.AeC_GRID8.AEC_Gyo_Nmax = 0
        Me.AeC_GRID8.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID8.AEC_HelpMsgFlag = False
        Me.AeC_GRID8.Aec_Img_Click_Flg = True
        Me.AeC_GRID8.AEC_Img_Enb_Change = 0
        Me.AeC_GRID8.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID8.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID8.AEC_LineMenuFlag = False
        Me.AeC_GRID8.AEC_LineNoFlag = False
        Me.AeC_GRID8.AEC_ReadOnly_Flg = False
        Me.AeC_GRID8.AEC_RowCount = 0
        Me.AeC_GRID8.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID8.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID8.AllowUserToAddRows = False
        Me.AeC_GRID8.AllowUserToDeleteRows = False
        Me.AeC_GRID8.AllowUserToResizeColumns = False
        Me.AeC_GRID8.AllowUserToResizeRows = False
        Me.AeC_GRID8.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle62.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle62.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle62.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID8.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle62
        Me.AeC_GRID8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle63.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle63.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID8.DefaultCellStyle = DataGridViewCellStyle63
        Me.AeC_GRID8.Location = New System.Drawing.Point(6, 186)
        Me.AeC_GRID8.Name = "AeC_GRID8"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle64.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle64.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle64.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle64.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle64.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle64.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID8.RowHeadersDefaultCellStyle = DataGridViewCellStyle64
        Me.AeC_GRID8.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AeC_GRID8.RowTemplate.Height = 18
        Me.AeC_GRID8.ShowCellToolTips = False
        Me.AeC_GRID8.Size = New System.Drawing.Size(630, 252)
        Me.AeC_GRID8.TabIndex = 29
        '
        'AeC_GRID9
        '
        Me.AeC_GRID9.AEC_Cell_Col_Flg = True
        Me.AeC_GRID9.AEC_Cell_EditFlg = True
        Me.AeC_GRID9.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID9.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID9.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID9.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID9.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID9.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID9.AEC_EnterFlg = False
        Me.AeC_GRID9.AEC_GridName = ""
        Me.AeC_GRID9.AEC_Gyo_CFlg = False
        Me.AeC_GRID9.AEC_Gyo_Nmax = 0
        Me.AeC_GRID9.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID9.AEC_HelpMsgFlag = False
        Me.AeC_GRID9.Aec_Img_Click_Flg = True
        Me.AeC_GRID9.AEC_Img_Enb_Change = 0
        Me.AeC_GRID9.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID9.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID9.AEC_LineMenuFlag = False
        Me.AeC_GRID9.AEC_LineNoFlag = False
        Me.AeC_GRID9.AEC_ReadOnly_Flg = False
        Me.AeC_GRID9.AEC_RowCount = 0
        Me.AeC_GRID9.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID9.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID9.AllowUserToAddRows = False
        Me.AeC_GRID9.AllowUserToDeleteRows = False
        Me.AeC_GRID9.AllowUserToResizeColumns = False
        Me.AeC_GRID9.AllowUserToResizeRows = False
        Me.AeC_GRID9.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle65.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle65.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle65.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle65.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle65.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle65.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID9.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle65
        Me.AeC_GRID9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle66.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle66.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle66.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle66.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle66.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle66.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID9.DefaultCellStyle = DataGridViewCellStyle66
        Me.AeC_GRID9.Location = New System.Drawing.Point(510, 120)
        Me.AeC_GRID9.Name = "AeC_GRID9"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle67.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle67.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle67.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle67.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle67.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID9.RowHeadersDefaultCellStyle = DataGridViewCellStyle67
        Me.AeC_GRID9.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AeC_GRID9.RowTemplate.Height = 18
        Me.AeC_GRID9.ShowCellToolTips = False
        Me.AeC_GRID9.Size = New System.Drawing.Size(384, 380)
        Me.AeC_GRID9.TabIndex = 47
        '
        'AeC_GRID3
        '
        Me.AeC_GRID3.AEC_Cell_Col_Flg = True
        Me.AeC_GRID3.AEC_Cell_EditFlg = True
        Me.AeC_GRID3.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID3.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID3.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID3.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID3.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID3.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID3.AEC_EnterFlg = False
        Me.AeC_GRID3.AEC_GridName = ""
        Me.AeC_GRID3.AEC_Gyo_CFlg = False
        Me.AeC_GRID3.AEC_Gyo_Nmax = 0
        Me.AeC_GRID3.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID3.AEC_HelpMsgFlag = False
        Me.AeC_GRID3.Aec_Img_Click_Flg = True
        Me.AeC_GRID3.AEC_Img_Enb_Change = 0
        Me.AeC_GRID3.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID3.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID3.AEC_LineMenuFlag = False
        Me.AeC_GRID3.AEC_LineNoFlag = False
        Me.AeC_GRID3.AEC_ReadOnly_Flg = False
        Me.AeC_GRID3.AEC_RowCount = 0
        Me.AeC_GRID3.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID3.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID3.AllowUserToAddRows = False
        Me.AeC_GRID3.AllowUserToDeleteRows = False
        Me.AeC_GRID3.AllowUserToResizeColumns = False
        Me.AeC_GRID3.AllowUserToResizeRows = False
        Me.AeC_GRID3.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle68.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle68.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle68.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle68.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle68.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle68.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle68
        Me.AeC_GRID3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle69.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle69.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle69.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle69.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle69.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle69.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID3.DefaultCellStyle = DataGridViewCellStyle69
        Me.AeC_GRID3.Location = New System.Drawing.Point(6, 12)
        Me.AeC_GRID3.Name = "AeC_GRID3"
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle70.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle70.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle70.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle70.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle70.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle70.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID3.RowHeadersDefaultCellStyle = DataGridViewCellStyle70
        Me.AeC_GRID3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle71.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AeC_GRID3.RowsDefaultCellStyle = DataGridViewCellStyle71
        Me.AeC_GRID3.RowTemplate.Height = 18
        Me.AeC_GRID3.ShowCellToolTips = False
        Me.AeC_GRID3.Size = New System.Drawing.Size(900, 300)
        Me.AeC_GRID3.TabIndex = 29
        '
        'AeC_GRID4
        '
        Me.AeC_GRID4.AEC_Cell_Col_Flg = True
        Me.AeC_GRID4.AEC_Cell_EditFlg = True
        Me.AeC_GRID4.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID4.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID4.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID4.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID4.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID4.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID4.AEC_EnterFlg = False
        Me.AeC_GRID4.AEC_GridName = ""
        Me.AeC_GRID4.AEC_Gyo_CFlg = False
        Me.AeC_GRID4.AEC_Gyo_Nmax = 0
        Me.AeC_GRID4.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID4.AEC_HelpMsgFlag = False
        Me.AeC_GRID4.Aec_Img_Click_Flg = True
        Me.AeC_GRID4.AEC_Img_Enb_Change = 0
        Me.AeC_GRID4.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID4.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID4.AEC_LineMenuFlag = False
        Me.AeC_GRID4.AEC_LineNoFlag = False
        Me.AeC_GRID4.AEC_ReadOnly_Flg = False
        Me.AeC_GRID4.AEC_RowCount = 0
        Me.AeC_GRID4.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID4.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID4.AllowUserToAddRows = False
        Me.AeC_GRID4.AllowUserToDeleteRows = False
        Me.AeC_GRID4.AllowUserToResizeColumns = False
        Me.AeC_GRID4.AllowUserToResizeRows = False
        Me.AeC_GRID4.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle72.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle72.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle72.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle72.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle72.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle72.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle72
        Me.AeC_GRID4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle73.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle73.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle73.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle73.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle73.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle73.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID4.DefaultCellStyle = DataGridViewCellStyle73
        Me.AeC_GRID4.Location = New System.Drawing.Point(6, 174)
        Me.AeC_GRID4.Name = "AeC_GRID4"
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle74.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle74.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle74.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle74.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle74.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle74.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID4.RowHeadersDefaultCellStyle = DataGridViewCellStyle74
        Me.AeC_GRID4.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle75.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AeC_GRID4.RowsDefaultCellStyle = DataGridViewCellStyle75
        Me.AeC_GRID4.RowTemplate.Height = 18
        Me.AeC_GRID4.ShowCellToolTips = False
        Me.AeC_GRID4.Size = New System.Drawing.Size(312, 366)
        Me.AeC_GRID4.TabIndex = 30
        '
        'AeC_GRID5
        '
        Me.AeC_GRID5.AEC_Cell_Col_Flg = True
        Me.AeC_GRID5.AEC_Cell_EditFlg = True
        Me.AeC_GRID5.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID5.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID5.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID5.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID5.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID5.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID5.AEC_EnterFlg = False
        Me.AeC_GRID5.AEC_GridName = ""
        Me.AeC_GRID5.AEC_Gyo_CFlg = False
        Me.AeC_GRID5.AEC_Gyo_Nmax = 0
        Me.AeC_GRID5.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID5.AEC_HelpMsgFlag = False
        Me.AeC_GRID5.Aec_Img_Click_Flg = True
        Me.AeC_GRID5.AEC_Img_Enb_Change = 0
        Me.AeC_GRID5.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID5.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID5.AEC_LineMenuFlag = False
        Me.AeC_GRID5.AEC_LineNoFlag = False
        Me.AeC_GRID5.AEC_ReadOnly_Flg = False
        Me.AeC_GRID5.AEC_RowCount = 0
        Me.AeC_GRID5.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID5.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID5.AllowUserToAddRows = False
        Me.AeC_GRID5.AllowUserToDeleteRows = False
        Me.AeC_GRID5.AllowUserToResizeColumns = False
        Me.AeC_GRID5.AllowUserToResizeRows = False
        Me.AeC_GRID5.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle76.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle76.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle76.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle76.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle76.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle76.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle76
        Me.AeC_GRID5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle77.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle77.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle77.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle77.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle77.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle77.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID5.DefaultCellStyle = DataGridViewCellStyle77
        Me.AeC_GRID5.Location = New System.Drawing.Point(6, 144)
        Me.AeC_GRID5.Name = "AeC_GRID5"
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle78.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle78.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle78.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle78.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle78.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle78.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID5.RowHeadersDefaultCellStyle = DataGridViewCellStyle78
        Me.AeC_GRID5.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle79.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AeC_GRID5.RowsDefaultCellStyle = DataGridViewCellStyle79
        Me.AeC_GRID5.RowTemplate.Height = 18
        Me.AeC_GRID5.ShowCellToolTips = False
        Me.AeC_GRID5.Size = New System.Drawing.Size(455, 396)
        Me.AeC_GRID5.TabIndex = 29
        '
        'AeC_GRID10
        '
        Me.AeC_GRID10.AEC_Cell_Col_Flg = True
        Me.AeC_GRID10.AEC_Cell_EditFlg = True
        Me.AeC_GRID10.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID10.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID10.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID10.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID10.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID10.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID10.AEC_EnterFlg = False
        Me.AeC_GRID10.AEC_GridName = ""
        Me.AeC_GRID10.AEC_Gyo_CFlg = False
        Me.AeC_GRID10.AEC_Gyo_Nmax = 0
        Me.AeC_GRID10.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID10.AEC_HelpMsgFlag = False
        Me.AeC_GRID10.Aec_Img_Click_Flg = True
        Me.AeC_GRID10.AEC_Img_Enb_Change = 0
        Me.AeC_GRID10.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID10.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID10.AEC_LineMenuFlag = False
        Me.AeC_GRID10.AEC_LineNoFlag = False
        Me.AeC_GRID10.AEC_ReadOnly_Flg = False
        Me.AeC_GRID10.AEC_RowCount = 0
        Me.AeC_GRID10.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID10.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID10.AllowUserToAddRows = False
        Me.AeC_GRID10.AllowUserToDeleteRows = False
        Me.AeC_GRID10.AllowUserToResizeColumns = False
        Me.AeC_GRID10.AllowUserToResizeRows = False
        Me.AeC_GRID10.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle80.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle80.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle80.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle80.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle80.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle80.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID10.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle80
        Me.AeC_GRID10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle81.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle81.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle81.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle81.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle81.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle81.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID10.DefaultCellStyle = DataGridViewCellStyle81
        Me.AeC_GRID10.Location = New System.Drawing.Point(510, 120)
        Me.AeC_GRID10.Name = "AeC_GRID10"
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle82.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle82.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle82.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle82.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle82.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle82.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID10.RowHeadersDefaultCellStyle = DataGridViewCellStyle82
        Me.AeC_GRID10.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AeC_GRID10.RowTemplate.Height = 18
        Me.AeC_GRID10.ShowCellToolTips = False
        Me.AeC_GRID10.Size = New System.Drawing.Size(384, 380)
        Me.AeC_GRID10.TabIndex = 48
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1400, 784)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Tab_09)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Tab_08)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Tab_06)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Tab_04)
        Me.Controls.Add(Me.Tab_02)
        Me.Controls.Add(Me.Tab_03)
        Me.Controls.Add(Me.Tab_05)
        Me.Controls.Add(Me.Tab_01)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Pic_柱状図)
        Me.Controls.Add(Me.Pic_BMP)
        Me.Controls.Add(Me.Tab_07)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Tab_01.ResumeLayout(False)
        Me.Tab_P000.ResumeLayout(False)
        Me.Tab_P000.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Gpb_0102.ResumeLayout(False)
        Me.Gpb_0102.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Gpb_0104.ResumeLayout(False)
        Me.Gpb_0104.PerformLayout()
        Me.Gpb_0103.ResumeLayout(False)
        Me.Gpb_0103.PerformLayout()
        Me.Gpb_gm0001.ResumeLayout(False)
        Me.Gpb_gm0001.PerformLayout()
        Me.Gpb_0101.ResumeLayout(False)
        Me.Gpb_0101.PerformLayout()
        Me.Gpb_0105.ResumeLayout(False)
        Me.Gpb_0105.PerformLayout()
        Me.Tab_02.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Gpb_0200.ResumeLayout(False)
        Me.Gpb_0200.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Gpb_0201.ResumeLayout(False)
        Me.Gpb_0201.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.Pic_減衰定数, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_剛性比, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_せん断ひずみ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_材料特性, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_03.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.Pic_0302, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_0303, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Tab_04.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.Pic_入力地震波, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_入力地震波軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_0402.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Gpb_0401.ResumeLayout(False)
        Me.Gpb_0401.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Gpb_0400.ResumeLayout(False)
        Me.Gpb_0400.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.Gpb_0403.ResumeLayout(False)
        Me.Gpb_0403.PerformLayout()
        CType(Me.Pic_入力応答スペクトル軸名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_入力応答スペクトル, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_入力応答スペクトル軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_07.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.Tab_05.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        CType(Me.Pic_出力地震波, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力地震波軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_0504.ResumeLayout(False)
        Me.Gpb_0503.ResumeLayout(False)
        Me.Gpb_0501.ResumeLayout(False)
        Me.Gpb_0501.PerformLayout()
        Me.Gpb_0500.ResumeLayout(False)
        Me.Gpb_0500.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.Gpb_0502.ResumeLayout(False)
        Me.Gpb_0502.PerformLayout()
        CType(Me.Pic_出力応答スペクトル軸名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力応答スペクトル, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力応答スペクトル軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        CType(Me.Pic_フィルター形状, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Pic_出力フーリエスペクトル軸名称, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力フーリエスペクトル, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_出力フーリエスペクトル軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_フィルター軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_06.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.TabPage17.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_0301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_液状化予測, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_液状化予測軸値, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Tab_08.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Gpb_d1501.ResumeLayout(False)
        Me.Gpb_d1501.PerformLayout()
        Me.Gpb_d1502.ResumeLayout(False)
        Me.Gpb_d1502.PerformLayout()
        CType(Me.Pic_せん断時刻歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_せん断時刻歴軸値, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_柱状図, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_BMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_09.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.Pic_漁港控え直杭3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_漁港控え直杭2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_漁港控え直杭1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_二重矢板3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_二重矢板2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_自立矢板3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_自立矢板2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え組杭3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え組杭2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え直杭3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え直杭2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_係船岸3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_係船岸2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_防波堤, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_セル式2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_セル式3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え組杭1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_控え直杭1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_係船岸土留め, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_係船岸1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_防波堤マット有, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_セル式1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_防波堤マット無, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_漁港係船岸, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_漁港, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_二重矢板1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_自立矢板1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_漁港.ResumeLayout(False)
        Me.Gpb_漁港.PerformLayout()
        Me.Gpb_港湾.ResumeLayout(False)
        Me.Gpb_横桟橋.ResumeLayout(False)
        Me.Gpb_横桟橋.PerformLayout()
        Me.Gpb_セル式.ResumeLayout(False)
        Me.Gpb_セル式.PerformLayout()
        Me.Gpb_重力式防波堤.ResumeLayout(False)
        Me.Gpb_重力式防波堤.PerformLayout()
        Me.Gpb_重力式係船岸.ResumeLayout(False)
        Me.Gpb_重力式係船岸.PerformLayout()
        Me.Gpb_自立S型.ResumeLayout(False)
        Me.Gpb_自立S型.PerformLayout()
        Me.Gpb_控え矢板.ResumeLayout(False)
        Me.Gpb_控え矢板.PerformLayout()
        Me.Gpb_自立C型.ResumeLayout(False)
        Me.Gpb_自立C型.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AeC_GRID10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
