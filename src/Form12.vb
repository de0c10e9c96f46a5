''' <summary>
''' 速さの意味2: 同じ距離にかかる時間でくらべる方法と，時速・分速・秒速。
''' </summary>
Public Class Form12
    Private Sub Form12_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The text does no arithmetic: it compares 2 and 3 hours because both cars cover the same
        ' 120 km.
        Label1.Text = "速さは，同じ距離を進むのにかかる時間でもくらべられます。
かかる時間が短い方が速い。

例　120kmを自動車Aは2時間で，自動車Bは3時間で走りました。
　同じ120kmなので，2[時間]＜3[時間] より自動車Aの方が速い。

速さの表し方
　時速：1時間に進む距離　時速60km＝1時間に60km進む速さ
　分速：1分間に進む距離　分速80m＝1分間に80m進む速さ
　秒速：1秒間に進む距離　秒速10m＝1秒間に10m進む速さ"
    End Sub
End Class
