<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form42
    Inherits Setumei

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form42"
        Me.Text = "1～4ヒント"
        Me.ResumeLayout(False)
    End Sub
End Class
