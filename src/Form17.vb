''' <summary>
''' 時間問題印刷: 速さと距離から時間を求める。
''' </summary>
Public Class Form17
    Protected Overrides Sub Mondai(ByVal i As Integer)
        Hayasamondai(i, "{5}{0}{3}で{2}{3}{6}と何{4}かかりますか。", "{1}{4}")
    End Sub
End Class
