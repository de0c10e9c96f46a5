''' <summary>
''' 速さ単位問題印刷: 時速[km]，分速[m]，秒速[m]の間で速さを直す。初めの6問で6通りの直し方を
''' みな出し，残りは乱数で選ぶ。秒速を 5m ごとにとるので，どの答えも整数になる。
''' </summary>
Public Class Form13
    Protected Overrides Sub Mondai(ByVal i As Integer)
        ' Multiples of 5 keep km/h whole: 10 m/s is 36 km/h and 600 m/min.
        Dim byousoku As Integer = rnd.Next(1, 7) * 5
        Dim namae() As String = {"時速", "分速", "秒速"}
        Dim tani() As String = {"km", "m", "m"}
        Dim atai() As Integer = {byousoku * 18 \ 5, byousoku * 60, byousoku}
        Dim muki As Integer = If(i < 6, i, rnd.Next(0, 6))
        Dim moto As Integer = muki \ 2
        ' Steps one or two past moto, so saki never equals it; muki 3 turns 分速 into 時速.
        Dim saki As Integer = (moto + 1 + muki Mod 2) Mod 3
        monst(i) = namae(moto) & atai(moto) & tani(moto) & "は" & namae(saki) & "何" & tani(saki) & "ですか。"
        kota(i) = namae(saki) & atai(saki) & tani(saki)
    End Sub
End Class
