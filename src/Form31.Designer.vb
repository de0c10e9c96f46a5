<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form31
    Inherits Mondaisyuu

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form31"
        Me.Text = "グラフ問題1印刷"
        Me.ResumeLayout(False)
    End Sub
End Class
