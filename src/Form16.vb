''' <summary>
''' 距離問題印刷: 速さと時間から距離を求める。
''' </summary>
Public Class Form16
    Protected Overrides Sub Mondai(ByVal i As Integer)
        Hayasamondai(i, "{5}{0}{3}で{1}{4}{6}と何{3}進みますか。", "{2}{3}")
    End Sub
End Class
