''' <summary>
''' 問題プリントの共通部分。新問題表示で番号付きの問題をシートに描き，下部答え有なら全部の答えを
''' 最下段の線の下に一列に並べる。印刷は Form55 と同じく余白 150 の枠いっぱいに描く。
''' 各プリントは Mondai で問題 i の問題文 monst(i) と答え kota(i) を作る。
''' </summary>
Partial Public MustInherit Class Mondaisyuu
    Inherits System.Windows.Forms.Form

    Friend monst(), kota() As String
    ''' <summary>
    ''' The sheet bitmap and its Graphics live as long as the form, and Mondaihyouji, Gurafuzu and
    ''' printing all draw or read this one picture.
    ''' </summary>
    Protected img As New Bitmap(1310, 1950)
    Protected g As Graphics = Graphics.FromImage(img)
    Protected rnd As New System.Random
    Dim mfnt As New Font("ＭＳ 明朝", 16, FontStyle.Bold)
    Dim kfnt As New Font("ＭＳ 明朝", 12, FontStyle.Bold)

    ''' <summary>問題の数。左の列に前半，右の列に後半を描く。</summary>
    Protected Overridable Function Kazu() As Integer
        Return 10
    End Function

    Protected MustOverride Sub Mondai(ByVal i As Integer)

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Mondaihyouji()
    End Sub

    Sub Mondaihyouji()
        Dim kotae As String = ""
        ' The arrays are made fresh each time, before any Mondai call, and each Mondai call must
        ' fill monst(i) and kota(i) before the drawing below reads them.
        ReDim monst(Kazu - 1), kota(Kazu - 1)
        g.FillRectangle(Brushes.White, 0, 0, 1310, 1950)
        For i = 0 To Kazu - 1
            Mondai(i)
            Dim p As Point = Iti(i)
            g.DrawString((i + 1).ToString & ".", mfnt, Brushes.Black, p.X + 10, p.Y)
            ' The text wraps inside a 590 by 160 box to the right of the number, and whatever does
            ' not fit is not drawn.
            g.DrawString(monst(i), mfnt, Brushes.Black, New RectangleF(p.X + 50, p.Y, 590, 160))
            kotae = kotae & (i + 1).ToString & "." & kota(i) & "  "
        Next
        ' With answers, the column divider stops at 1800, above the rule at 1810, and the answers
        ' fill 1830 to 1940; without answers, the divider runs the full height.
        If RadioButton1.Checked = True Then
            g.DrawString(kotae, kfnt, Brushes.Black, New RectangleF(0, 1830, 1310, 110))
            g.DrawLine(Pens.Black, 0, 1810, 1310, 1810)
            g.DrawLine(Pens.Black, 655, 0, 655, 1800)
        Else
            g.DrawLine(Pens.Black, 655, 0, 655, 1950)
        End If
        PictureBox1.Image = img
    End Sub

    ''' <summary>問題 i の左上の位置。</summary>
    Protected Function Iti(ByVal i As Integer) As Point
        Dim retu As Integer = Kazu \ 2
        ' Each column holds Kazu \ 2 problems; for example, with 10 problems, problem 7 lands at
        ' (655, 2 × 1800 \ 5 + 10) = (655, 730).
        Return New Point((i \ retu) * 655, (i Mod retu) * 1800 \ retu + 10)
    End Function

    ''' <summary>問題 i のグラフを，問題文の下に 540 px 四方で描く。</summary>
    Protected Sub Gurafuzu(ByVal i As Integer, ByVal jikan As Integer, ByVal kyori As Integer, ByVal ParamArray sen() As Integer)
        Dim p As Point = Iti(i)
        Gurafukaku(g, p.X + 70, p.Y + 200, 540, jikan, kyori, sen)
    End Sub

    ''' <summary>
    ''' 時速・分速の問題に使う数。偶数番は km と時間，奇数番は m と分。{0}速さ {1}時間 {2}距離
    ''' {3}距離の単位 {4}時間の単位 {5}時速か分速 {6}走るか歩く {7}自動車か人。
    ''' </summary>
    Protected Sub Hayasamondai(ByVal i As Integer, ByVal mondaibun As String, ByVal kotae As String)
        Dim hayasa, jikan As Integer
        If i Mod 2 = 0 Then
            ' Even problems take 20 to 80 km per hour in fives for 2 to 6 hours, and odd ones take
            ' 25 to 90 m per minute for 5 to 30 minutes; the distance is the product, e.g. 45 × 3
            ' = 135 km.
            hayasa = rnd.Next(4, 17) * 5
            jikan = rnd.Next(2, 7)
            monst(i) = String.Format(mondaibun, hayasa, jikan, hayasa * jikan, "km", "時間", "時速", "走る", "自動車")
            ' The answer template gets only {0} to {5}.
            kota(i) = String.Format(kotae, hayasa, jikan, hayasa * jikan, "km", "時間", "時速")
        Else
            hayasa = rnd.Next(5, 19) * 5
            jikan = rnd.Next(5, 31)
            monst(i) = String.Format(mondaibun, hayasa, jikan, hayasa * jikan, "m", "分", "分速", "歩く", "人")
            kota(i) = String.Format(kotae, hayasa, jikan, hayasa * jikan, "m", "分", "分速")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim pdoc As New System.Drawing.Printing.PrintDocument()
        AddHandler pdoc.PrintPage, AddressOf Pd_PrintPage
        Dim pd As New PrintDialog()
        pd.Document = pdoc
        Dim pdp As New PageSetupDialog()
        pdp.Document = pdoc
        pdp.PageSettings.Margins = New System.Drawing.Printing.Margins(150, 150, 150, 150)
        ' Printing happens only when both the print dialog and the page setup dialog return OK;
        ' the page setup comes second, with margins of 150 already set.
        If pd.ShowDialog() = DialogResult.OK AndAlso pdp.ShowDialog() = DialogResult.OK Then
            pdoc.Print()
        End If
        pdp.Dispose() : pd.Dispose() : pdoc.Dispose()
    End Sub

    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' The whole sheet is stretched onto the margin box as one page, so PictureBox1.Image must
        ' already have been set by Mondaihyouji.
        e.Graphics.DrawImage(PictureBox1.Image, e.MarginBounds)
        e.HasMorePages = False
    End Sub
End Class
