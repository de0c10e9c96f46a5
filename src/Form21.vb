''' <summary>
''' 速さとグラフ: 一定の速さで進むときの距離と時間のグラフと，1点から速さを読む方法。
''' </summary>
Public Class Form21
    Private Sub Form21_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = "一定の速さで進むときの時間と距離のグラフは，0を通る直線になります。
横の軸に時間[分]，縦の軸に距離[m]をとります。
速さは，直線の上の1点を読んで，距離÷時間で求めます。

例　グラフの5分のところを読むと400m
　400[m]÷5[分]＝80[m/分]　分速80m"
        ' Keep 80 equal to the label's 400÷5 reading so the drawn line and the text agree.
        Gurafuhyouji(10, 1000, 0, 80)
    End Sub
End Class
