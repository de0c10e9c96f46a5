<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form18
    Inherits Setumei

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form18"
        Me.Text = "単位計算意味"
        Me.ResumeLayout(False)
    End Sub
End Class
