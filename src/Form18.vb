''' <summary>
''' 単位計算意味: 単位も数と同じように計算できることと，時速を分速・秒速に直す手順。
''' </summary>
Public Class Form18
    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Overall the chain divides by 3.6, since 1000÷60÷60 = 1/3.6: 36 km/h becomes 10 m/s.
        Label1.Text = "単位も数と同じように計算できます。
　[km]÷[時間]＝[km/時]　（距離÷時間＝速さ）
　[km/時]×[時間]＝[km]　（速さ×時間＝距離）
　[km]÷[km/時]＝[時間]　（距離÷速さ＝時間）

例　時速36kmを分速と秒速に直す
　36[km/時]×1000＝36000[m/時]　（1km＝1000m）
　36000[m/時]÷60＝600[m/分]　（1時間＝60分）　分速600m
　600[m/分]÷60＝10[m/秒]　（1分＝60秒）　秒速10m"
    End Sub
End Class
