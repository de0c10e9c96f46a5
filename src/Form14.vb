''' <summary>
''' 速さ距離時間: 速さ・距離・時間の3つの関係を，同じ3つの数で1つずつ計算する。
''' </summary>
Public Class Form14
    Private Sub Form14_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The three lines share 40, 3 and 120; changing one number means updating every line.
        Label1.Text = "速さ＝距離÷時間
距離＝速さ×時間
時間＝距離÷速さ

例　時速40kmで3時間走ると120km進みます。
　速さ：120[km]÷3[時間]＝40[km/時]
　距離：40[km/時]×3[時間]＝120[km]
　時間：120[km]÷40[km/時]＝3[時間]"
    End Sub
End Class
