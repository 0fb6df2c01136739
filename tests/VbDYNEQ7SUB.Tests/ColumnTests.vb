''' <summary>
''' Starts the main form, seeds three ground layers at 0, -5 and -10 m with Vs 500 and 0 in the
''' first two, and calls the private column-diagram painter through reflection on a 200×600 bitmap.
''' A pixel high in the bitmap must then be pure blue and one lower down pure red.
''' </summary>
Public Class ColumnTests
    ' 柱状図：Vs の速い層は青、遅い層は赤で塗られる（GetColor の768段階）
    <Fact>
    Public Sub ColumnDiagram_ColoursLayersByVs()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Dim paint = GetType(Form1).GetMethod("myPainting_柱状図", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        dcnt.ds = 3
        dsou(0).hl = 0 : dsou(1).hl = -5 : dsou(2).hl = -10
        dsou(0).vs = 500 : dsou(1).vs = 0
        Using bmp As New Bitmap(200, 600), g As Graphics = Graphics.FromImage(bmp)
            paint.Invoke(f, {g})
            Assert.Equal(Color.FromArgb(255, 0, 0, 255), bmp.GetPixel(100, 150))
            Assert.Equal(Color.FromArgb(255, 255, 0, 0), bmp.GetPixel(100, 450))
        End Using
        f.Dispose()
    End Sub
End Class
