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
    Dim dmy_tu_F() As dyn_tub
    ''' <summary>
    ''' Declared without bounds, dmy_tu_F and dmy_tb_F hold Nothing until a ReDim or an array
    ''' assignment, so indexing either one before that throws a NullReferenceException. Both use the
    ''' element type dyn_tub, so one array can be assigned to the other.
    ''' </summary>
    Dim dmy_tb_F() As dyn_tub
    ''' <summary>
    ''' Dim at class level makes these fields Private to Dialog8, so other forms and modules cannot
    ''' reach them; any data they need from here must come through members of this class.
    ''' </summary>
    Dim dmy_cnt_F As dyn_cnt
End Class
