''' <summary>
''' グラフ問題2印刷: 分速 a m の A が先に出て，b 分後に分速 c m の B が同じ所から追いかける。
''' 追いつくのは a×T＝c×(T－b) の T 分後で，T と a×T が整数で15分までにおさまる数を選び，
''' 2本の線はその点で交わる。
''' </summary>
Public Class Form35
    Friend hayasaA(3), hayasaB(3), okure(3) As Integer

    Protected Overrides Function Kazu() As Integer
        Return 4
    End Function

    Protected Overrides Sub Mondai(ByVal i As Integer)
        Dim a, b, c, jikan As Integer
        Do
            a = rnd.Next(4, 9) * 10
            b = rnd.Next(2, 7)
            c = a + rnd.Next(2, 7) * 10
            jikan = c * b \ (c - a)
        Loop Until (c * b) Mod (c - a) = 0 And jikan < 15
        hayasaA(i) = a : hayasaB(i) = c : okure(i) = b
        Gurafuzu(i, 15, 1200, 0, a, b, c)
        monst(i) = "Aさんは分速" & a & "mで家を出発し，その" & b & "分後にBさんが同じ道を分速" & c & "mで追いかけました。グラフは2人の，Aさんが出発してからの時間と道のりを表しています。BさんがAさんに追いつくのは，Aさんの出発から何分後で，家から何mの地点ですか。"
        kota(i) = jikan & "分後，" & (a * jikan) & "mの地点"
    End Sub
End Class
