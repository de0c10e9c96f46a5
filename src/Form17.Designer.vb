<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form17
    Inherits Mondaisyuu

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form17"
        Me.Text = "時間問題印刷"
        Me.ResumeLayout(False)
    End Sub
End Class
