''' <summary>
''' 速さ問題印刷: 距離と時間から速さを求める。
''' </summary>
Public Class Form15
    Protected Overrides Sub Mondai(ByVal i As Integer)
        ' Question and answer share {5} and {3}; renumber them together.
        Hayasamondai(i, "{2}{3}を{1}{4}で{6}{7}の速さは{5}何{3}ですか。", "{5}{0}{3}")
    End Sub
End Class
