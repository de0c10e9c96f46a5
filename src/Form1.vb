''' <summary>
''' Acts as a launcher menu in which each button reopens one other form through its Visual Basic
''' default instance, so every click shows that form again. The handlers share no state and call
''' nothing on each other.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Close comes before Show on purpose: closing a shown modeless form disposes it, and the
        ' default instance then supplies a new form on its next access, so Show opens a fresh copy
        ' instead of bringing back the old one.
        Form11.Close()
        Form11.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Form12.Close()
        Form12.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Form14.Close()
        Form14.Show()
    End Sub

    ''' <summary>
    ''' Every handler repeats the Close-then-Show pair, so a new button should copy it to get the
    ''' same reopen behaviour.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Form18.Close()
        Form18.Show()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Form21.Close()
        Form21.Show()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Form22.Close()
        Form22.Show()

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Form51.Close()
        Form51.Show()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Form52.Close()
        Form52.Show()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        Form13.Close()
        Form13.Show()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        Form15.Close()
        Form15.Show()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        Form16.Close()
        Form16.Show()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        Form17.Close()
        Form17.Show()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click

        Form31.Close()
        Form31.Show()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click

        Form35.Close()
        Form35.Show()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        Form55.Close()
        Form55.Show()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click

        Form61.Close()
        Form61.Show()
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click

        ' Button numbers do not follow form numbers (Button17 opens Form41), so trace each button
        ' to its form through the Handles clause, not by order in the file.
        Form41.Close()
        Form41.Show()
    End Sub
End Class
