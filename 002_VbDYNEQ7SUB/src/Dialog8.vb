Imports System.ComponentModel
Imports Vb_DYNEQ7_SUB.Module1

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dialog8
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' AeC_GRID1 and AeC_GRID2 are WithEvents like the other controls, so their events can be
    ''' handled by Handles clauses in this class just as the buttons' events can.
    ''' </summary>
    Friend WithEvents AeC_GRID2 As AEC_GRID
    Friend WithEvents AeC_GRID1 As AEC_GRID

    '---構造体定義
    Dim dmy_tu_F(D_DTS) As dyn_tub
    ''' <summary>
    ''' dmy_tu_F and dmy_tb_F hold indexes 0 to D_DTS, as d_tu_F and d_tb_F do. Both use the
    ''' element type dyn_tub, so one array can be assigned to the other.
    ''' </summary>
    Dim dmy_tb_F(D_DTS) As dyn_tub
    ''' <summary>
    ''' Dim at class level makes these fields Private to Dialog8, so other forms and modules cannot
    ''' reach them; any data they need from here must come through members of this class.
    ''' </summary>
    Dim dmy_cnt_F As dyn_cnt
End Class
