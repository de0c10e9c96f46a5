''' <summary>
''' 速さの意味1: 速さは決まった時間に進む距離。2台の自動車を1時間あたりの距離でくらべる。
''' </summary>
Public Class Form11
    Private Sub Form11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 60 and 50 are plain text, not computed; change them whenever a distance or time changes.
        Label1.Text = "速さとは，決まった時間（1時間，1分，1秒）に進む距離のことです。
進んだ距離も時間もちがう2台の自動車は，1時間あたりに進む距離でくらべます。

例　自動車Aは120kmを2時間で，自動車Bは150kmを3時間で走りました。
　A：120[km]÷2[時間]＝60[km/時]　1時間に60km進む
　B：150[km]÷3[時間]＝50[km/時]　1時間に50km進む
　60km＞50km なので，自動車Aの方が速い。"
    End Sub
End Class
