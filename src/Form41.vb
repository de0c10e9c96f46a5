''' <summary>
''' 速さと方程式問題印刷: 追いつき（a×(b＋x)＝c×x）と出会い（a×x＋b×x＝d）を交互に出す。
''' 追いつきは割り切れるまで選び直し，出会いは x から道のりを作るので，x はいつも整数になる。
''' </summary>
Public Class Form41
    Protected Overrides Sub Mondai(ByVal i As Integer)
        Dim a, b, c, x As Integer
        ' Even problems are catch-ups, odd ones meetings.
        If i Mod 2 = 0 Then
            ' Redraws until c−a divides a×b; e.g. a 60, b 10, c 80 gives x = 600÷20 = 30.
            Do
                a = rnd.Next(6, 17) * 5 : b = rnd.Next(3, 16) : c = a + rnd.Next(2, 13) * 5
            Loop Until (a * b) Mod (c - a) = 0
            x = a * b \ (c - a)
            monst(i) = "弟が分速" & a & "mで家を出ました。その" & b & "分後に兄が分速" & c & "mで同じ道を追いかけました。兄は家を出てから何分後に弟に追いつきますか。x分後として方程式をつくり，求めなさい。"
        Else
            ' Distance is built from x, so (a+b)×x ÷ (a+b) is always whole.
            a = rnd.Next(6, 17) * 5 : b = rnd.Next(6, 17) * 5 : x = rnd.Next(5, 21)
            monst(i) = (a + b) * x & "mはなれた2地点から，AさんとBさんが向かい合って同時に出発しました。Aさんは分速" & a & "m，Bさんは分速" & b & "mで進みます。2人が出会うのは出発してから何分後ですか。x分後として方程式をつくり，求めなさい。"
        End If
        kota(i) = "x＝" & x & "分"
    End Sub
End Class
