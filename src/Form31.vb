''' <summary>
''' グラフ問題1印刷: 一定の速さで歩く人の10分までのグラフから速さを読み，fun 分後に進む道のりを
''' 求める。10分後の道のりが方眼の線にのるように，分速は 10m ごとにとる。
''' </summary>
Public Class Form31
    ''' <summary>
    ''' One speed per problem, indices 0 to 3, matching the 4 that Kazu returns.
    ''' </summary>
    Friend hayasa(3) As Integer

    Protected Overrides Function Kazu() As Integer
        Return 4
    End Function

    Protected Overrides Sub Mondai(ByVal i As Integer)
        Dim fun As Integer = rnd.Next(12, 31)
        ' 50–100 m/min by tens; 70 with fun 20 answers 分速70m，1400m.
        hayasa(i) = rnd.Next(5, 11) * 10
        Gurafuzu(i, 10, 1000, 0, hayasa(i))
        monst(i) = "グラフは，Aさんが一定の速さで歩いたときの，出発してからの時間と道のりを表しています。Aさんの速さは分速何mですか。また，出発してから" & fun & "分後には何m進んでいますか。"
        kota(i) = "分速" & hayasa(i) & "m，" & (hayasa(i) * fun) & "m"
    End Sub
End Class
