<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form61
    Inherits Mondaisyuu

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form61"
        Me.Text = "2列車と橋問題印刷"
        Me.ResumeLayout(False)
    End Sub
End Class
