Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.速さ.Form1
        End Sub
    End Class
End Namespace
