''' <summary>
''' 平均の速さ: 全体の距離÷全体の時間で求め，速さの平均ではない。
''' </summary>
Public Class Form52
    Private Sub Form52_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 45 is wrong because the slower return takes 2 hours, twice the outgoing leg.
        Label1.Text = "平均の速さ＝全体の距離÷全体の時間　（速さの平均ではありません）

例　60kmの道を，行きは時速60km，帰りは時速30kmで往復しました。
　行き：60[km]÷60[km/時]＝1[時間]
　帰り：60[km]÷30[km/時]＝2[時間]
　全体：120[km]÷(1＋2)[時間]＝40[km/時]　時速40km
　(60＋30)÷2＝45 の時速45kmではありません。"
    End Sub
End Class
