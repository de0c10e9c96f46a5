''' <summary>
''' 速さと速度: 速さは大きさだけ，速度は向きも表す。すれちがいは速さの和，追いこしは差で近づく。
''' </summary>
Public Class Form51
    Private Sub Form51_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both cases are velocity differences: 60−(−40)=100 when passing, 60−40=20 when
        ' overtaking.
        Label1.Text = "速さは大きさだけを表し，速度は大きさと向きを表します。
例えば上りを＋，下りを－とすると，
　時速60kmの上り列車の速度は＋60[km/時]
　時速40kmの下り列車の速度は－40[km/時]

すれちがう2列車は，速さの和で近づきます。
　60[km/時]＋40[km/時]＝100[km/時]
同じ向きに走る列車が追いこすときは，速さの差で近づきます。
　60[km/時]－40[km/時]＝20[km/時]"
    End Sub
End Class
