' Sets up a 960 by 720 form centred on screen and, whenever the structure-type combo box Cmb_0100
' changes, shows only the panels, diagrams and inputs belonging to the chosen index. The handler
' works in two stages. First it hides every group box, picture and Chk_0104, and restores a
' default visibility for several labels and text boxes. Then a Select Case on SelectedIndex turns
' back on just the controls for that index. Because of this order, nothing from an earlier
' selection stays visible.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared with upper bound 99, so it holds 100 Double elements indexed 0 to 99.
    ''' </summary>
    Dim peek(99) As Double
    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Set after InitializeComponent so these sizes replace whatever size the designer code
        ' gave the form.
        Me.Width = 960
        Me.Height = 720

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub


    '工種の選択が変わったときの動作
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Cmb_0100.SelectedIndexChanged


        'パネルを消す
        Gpb_重力式係船岸.Visible = False
        Gpb_重力式防波堤.Visible = False
        Gpb_セル式.Visible = False
        Gpb_自立C型.Visible = False
        Gpb_自立S型.Visible = False
        Gpb_控え矢板.Visible = False
        Gpb_横桟橋.Visible = False
        ' Chk_0104 starts hidden and is shown again by every case except 0, 8 and 9.
        Chk_0104.Visible = False

        'セル式のとき
        Pic_セル式1.Visible = False
        Pic_セル式2.Visible = False
        Pic_セル式3.Visible = False

        ' These are hidden too, so that index 0's choice between Pic_防波堤マット無 and Pic_防波堤マット有
        ' starts with both off.
        Pic_防波堤マット有.Visible = False
        Pic_防波堤マット無.Visible = False
        Pic_防波堤.Visible = False
        'パネル消し
        Pic_係船岸1.Visible = False
        Pic_係船岸2.Visible = False
        Pic_係船岸3.Visible = False
        Pic_係船岸土留め.Visible = False
        Pic_控え直杭1.Visible = False
        Pic_控え直杭2.Visible = False
        Pic_控え直杭3.Visible = False
        Pic_控え組杭1.Visible = False
        Pic_控え組杭2.Visible = False
        Pic_控え組杭3.Visible = False
        Pic_自立矢板1.Visible = False
        Pic_自立矢板2.Visible = False
        Pic_自立矢板3.Visible = False
        Pic_二重矢板1.Visible = False
        Pic_二重矢板2.Visible = False
        Pic_二重矢板3.Visible = False
        Pic_漁港.Visible = False
        Pic_漁港係船岸.Visible = False
        Pic_漁港控え直杭1.Visible = False
        Pic_漁港控え直杭2.Visible = False
        Pic_漁港控え直杭3.Visible = False

        ' Cases only set the controls they change, so these defaults must be restored each time.
        ' Without them, a control hidden by index 7 or 8 would stay hidden after switching to
        ' another type.
        Lbl_0103.Visible = True
        Lbl_0104.Visible = True
        Lbl_0105.Visible = True
        Txt_0135.Visible = False
        Txt_0137.Visible = False
        Txt_0106.Visible = True
        Label12.Visible = True
        Label19.Visible = True


        ' A SelectedIndex of -1 (no selection) or above 11 matches no case, which leaves only the
        ' defaults set above visible.
        Select Case Cmb_0100.SelectedIndex

            Case 0
                '勾配を無効にする
                Lbl_0103.Visible = False
                'パネルとチェックボックスの表示
                Gpb_重力式防波堤.Visible = True
                Pic_防波堤.Visible = True
                'マット付きにするかどうか
                If Chk_0103.Checked = False Then
                    Pic_防波堤マット無.Visible = True
                Else
                    Pic_防波堤マット有.Visible = True
                End If
            Case 1
                'パネルとチェックボックスの表示
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_係船岸1.Visible = True
                Pic_係船岸2.Visible = True
                Pic_係船岸3.Visible = True
                ' Every case except 0 sets the GroupBox5 and GroupBox6 captions. On index 0 they
                ' keep whatever text the previous selection or the designer left.
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 2
                'パネルとチェックボックスの表示
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_係船岸土留め.Visible = True
                Pic_係船岸2.Visible = True
                Pic_係船岸3.Visible = True
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 3
                'パネルとチェックボックスの表示
                Gpb_控え矢板.Visible = True
                Chk_0104.Visible = True
                Pic_控え直杭1.Visible = True
                Pic_控え直杭2.Visible = True
                Pic_控え直杭3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 4
                'パネルとチェックボックスの表示
                Gpb_控え矢板.Visible = True
                Chk_0104.Visible = True
                Pic_控え組杭1.Visible = True
                Pic_控え組杭2.Visible = True
                Pic_控え組杭3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 5
                'パネルとチェックボックスの表示
                Gpb_自立C型.Visible = True
                Chk_0104.Visible = True
                Pic_自立矢板1.Visible = True
                Pic_自立矢板2.Visible = True
                Pic_自立矢板3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 6
                'パネルとチェックボックスの表示
                Gpb_自立S型.Visible = True
                Chk_0104.Visible = True
                Pic_自立矢板1.Visible = True
                Pic_自立矢板2.Visible = True
                Pic_自立矢板3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 7
                'パネルとチェックボックスの表示
                Gpb_重力式係船岸.Visible = True
                Chk_0104.Visible = True
                Pic_係船岸1.Visible = True
                Pic_係船岸2.Visible = True
                Pic_係船岸3.Visible = True
                ' Index 7 uses the same panel and pictures as index 1 but also hides Txt_0106,
                ' Label12 and Label19.
                Txt_0106.Visible = False
                Label12.Visible = False
                Label19.Visible = False
                GroupBox5.Text = "ケーソン下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"

            Case 8
                '横桟橋
                Gpb_横桟橋.Visible = True
                ' Indices 8 and 9 both show Gpb_横桟橋 with Pic_防波堤 and hide Lbl_0103 and Lbl_0104.
                ' They differ only in the text box shown: Txt_0135 here and Txt_0137 for index 9.
                Pic_防波堤.Visible = True
                Lbl_0103.Visible = False
                Lbl_0104.Visible = False
                Txt_0135.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"

            Case 9
                '横桟橋
                Gpb_横桟橋.Visible = True
                Pic_防波堤.Visible = True
                Lbl_0103.Visible = False
                Lbl_0104.Visible = False
                Txt_0137.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"

            Case 10
                '二重締切鋼管矢板岸壁
                'パネルとチェックボックスの表示
                Gpb_控え矢板.Visible = True
                Chk_0104.Visible = True
                Pic_二重矢板1.Visible = True
                Pic_二重矢板2.Visible = True
                Pic_二重矢板3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
            Case 11
                '二重締切鋼管矢板セル岸壁
                'パネルとチェックボックスの表示
                Gpb_セル式.Visible = True
                Chk_0104.Visible = True
                Pic_セル式1.Visible = True
                Pic_セル式2.Visible = True
                Pic_セル式3.Visible = True
                GroupBox5.Text = "海底面下の地盤条件"
                GroupBox6.Text = "背後地の地盤条件"
        End Select
    End Sub

End Class
