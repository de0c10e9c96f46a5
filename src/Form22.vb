''' <summary>
''' 速さとグラフ2: 歩く人と後から出た自転車の2本の線。急な線ほど速く，交わる点で追いつく。
''' </summary>
Public Class Form22
    Private Sub Form22_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = "歩く人が分速60mで出発し，10分後に自転車が同じ場所から分速180mで出発しました。
線のかたむきが急な方が速いので，自転車の方が速い。
2本の線が交わる点で，自転車が歩く人に追いつきます。
グラフから読むと，歩く人の出発から15分後，900mの地点です。
　歩く人：60[m/分]×15[分]＝900[m]
　自転車：180[m/分]×(15－10)[分]＝900[m]"
        ' 60, 10 and 180 repeat the label's figures; 60T = 180(T−10) gives its 15 min, 900 m.
        Gurafuhyouji(20, 1200, 0, 60, 10, 180)
    End Sub
End Class
