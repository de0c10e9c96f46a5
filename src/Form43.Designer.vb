<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form43
    Inherits Setumei

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form43"
        Me.Text = "5～7ヒント"
        Me.ResumeLayout(False)
    End Sub
End Class
