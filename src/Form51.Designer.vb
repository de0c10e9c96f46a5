<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form51
    Inherits Setumei

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "Form51"
        Me.Text = "速さと速度"
        Me.ResumeLayout(False)
    End Sub
End Class
