''' <summary>
''' 距離と時間のグラフ。横に時間[分]，縦に距離[m]をとり，1分ごとと 100m ごとの方眼と目盛りを
''' 描く。線は出発の時刻[分]と分速[m]の組で，出発の時刻の 0m から一定の速さで引く。
''' </summary>
Module Gurafu
    Dim mfnt As New Font("ＭＳ 明朝", 10)

    Public Sub Gurafukaku(ByVal gr As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal haba As Integer,
                          ByVal jikan As Integer, ByVal kyori As Integer, ByVal ParamArray sen() As Integer)
        For t = 0 To jikan
            ' Integer division puts minute t at t × haba \ jikan px; for example, 540 px over 10
            ' minutes gives 54 px per minute.
            gr.DrawLine(Pens.LightGray, x + t * haba \ jikan, y, x + t * haba \ jikan, y + haba)
            gr.DrawString(t.ToString, mfnt, Brushes.Black, x + t * haba \ jikan - 6, y + haba + 4)
        Next
        For d = 0 To kyori Step 100
            gr.DrawLine(Pens.LightGray, x, y + haba - d * haba \ kyori, x + haba, y + haba - d * haba \ kyori)
            gr.DrawString(d.ToString, mfnt, Brushes.Black, x - 40, y + haba - d * haba \ kyori - 7)
        Next
        gr.DrawLine(Pens.Black, x, y + haba, x + haba + 10, y + haba)
        gr.DrawLine(Pens.Black, x, y + haba, x, y - 10)
        gr.DrawString("(分)", mfnt, Brushes.Black, x + haba + 12, y + haba - 7)
        gr.DrawString("(m)", mfnt, Brushes.Black, x - 10, y - 28)
        gr.SetClip(New Rectangle(x, y, haba + 1, haba + 1))
        Dim sensen As New Pen(Color.Black, 2)
        ' sen is read in pairs of start minute and speed per minute, and an odd last element is
        ' skipped.
        For k = 0 To sen.Length - 2 Step 2
            ' Each line ends on the right edge at speed × (jikan − start) metres. For example,
            ' start 2, 100 m per minute and jikan 10 give 800 m; the clip cuts off any part above
            ' the top.
            gr.DrawLine(sensen, x + sen(k) * haba \ jikan, y + haba,
                        x + haba, CSng(y + haba - sen(k + 1) * (jikan - sen(k)) * haba / kyori))
        Next
        gr.ResetClip()
        sensen.Dispose()
    End Sub
End Module
