''' <summary>
''' 説明の窓の共通部分。Label1 に説明の文を出し，グラフのある説明は PictureBox1 に Bitmap に描いた
''' グラフを出す。
''' </summary>
Partial Public MustInherit Class Setumei
    Inherits System.Windows.Forms.Form

    Protected Sub Gurafuhyouji(ByVal jikan As Integer, ByVal kyori As Integer, ByVal ParamArray sen() As Integer)
        ' Each call makes a new 620 px bitmap with a 500 px graph at (60, 40); the PictureBox
        ' keeps the bitmap, and only the Graphics is disposed.
        Dim img As New Bitmap(620, 620)
        Dim g As Graphics = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, 0, 0, 620, 620)
        Gurafukaku(g, 60, 40, 500, jikan, kyori, sen)
        PictureBox1.Image = img
        g.Dispose()
    End Sub
End Class
