''' <summary>
''' 5～7ヒント: 2列車と橋の問題5～7で，2列車の走行距離が何の長さになるか。
''' </summary>
Public Class Form43
    Private Sub Form43_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Case 7 counts the down train's length because it starts already fully on the bridge.
        Label1.Text = "5. 同時に橋にさしかかり出会うまで：2列車の走行距離＝橋の長さ
6. 同時に橋にさしかかり後尾がはなれるまで：
　2列車の走行距離＝橋の長さ＋2列車の長さ
7. 上り列車が橋にさしかかり，下り列車が完全に橋に入ったときから出会うまで：
　2列車の走行距離＋下り列車の長さ＝橋の長さ
距離＝速さ×時間。km と m，時間と分をそろえて計算する。"
    End Sub
End Class
