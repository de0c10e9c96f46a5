<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form52
    Inherits Setumei

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form52"
        Me.Text = "平均の速さ"
        Me.ResumeLayout(False)
    End Sub
End Class
