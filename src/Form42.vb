''' <summary>
''' 1～4ヒント: 列車とトンネルの問題1～4で，列車の走行距離が何の長さになるか。
''' </summary>
Public Class Form42
    Private Sub Form42_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Case 4 gives a positive distance only when the tunnel is longer than the train.
        Label1.Text = "1. 入ってから出始めるまで：列車の走行距離＝トンネルの長さ
2. 入ってから完全に出るまで：列車の走行距離＝トンネルの長さ＋列車の長さ
3. 完全に入ってから完全に出るまで：列車の走行距離＝トンネルの長さ
4. 完全に入ってから出始めるまで：列車の走行距離＝トンネルの長さ－列車の長さ
距離＝速さ×時間。km と m，時間と分をそろえて計算する。"
    End Sub
End Class
