<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form41
    Inherits Mondaisyuu

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form41"
        Me.Text = "速さと方程式問題印刷"
        Me.ResumeLayout(False)
    End Sub
End Class
