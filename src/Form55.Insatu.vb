' Counts Shift_JIS byte lengths, clips strings from the left or right, prints PictureBox1's image,
' and draws a brace onto the shared g3 or g surfaces. Printing runs from the button through a
' print dialog and then a page setup dialog, and prints only when both return OK.
Partial Public Class Form55

    Public Shared Function LenB(ByVal stTarget As String) As Integer
        ' Shift_JIS is only available once the code-pages provider is registered; each double-byte
        ' character then counts as two.
        System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance)

        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function
    Public Shared Function SRight(ByVal stTarget As String, _
    ByVal iLength As Integer) As String

        ' A length at or beyond the string's length returns the whole string, so SRight("abc", 5)
        ' gives "abc".
        If iLength <= stTarget.Length Then
            Return stTarget.Substring(stTarget.Length - iLength)
        Else
            Return stTarget
        End If
    End Function
    Public Shared Function SLeft(ByVal stTarget As String, _
   ByVal iLength As Integer) As String

        If iLength <= stTarget.Length Then
            Return stTarget.Substring(0, iLength)
        Else
            Return stTarget
        End If
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim pdoc As New System.Drawing.Printing.PrintDocument()

        AddHandler pdoc.PrintPage, AddressOf Pd_PrintPage

        Dim pd As New PrintDialog()
        pd.Document = pdoc

        Dim pdp As New PageSetupDialog()
        pdp.Document = pdoc
        ' Margins are in hundredths of an inch, so 150 means 1.5 inches on each side.
        pdp.PageSettings.Margins.Top = 150
        pdp.PageSettings.Margins.Bottom = 150
        pdp.PageSettings.Margins.Right = 150
        pdp.PageSettings.Margins.Left = 150

        If pd.ShowDialog() = DialogResult.OK Then
            If pdp.ShowDialog() = Windows.Forms.DialogResult.OK Then
                pdoc.Print()
            End If
        End If
        pdp.Dispose() : pd.Dispose() : pdoc.Dispose()
    End Sub

    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' The image is stretched to fill the margin bounds whatever its aspect ratio, and the job
        ' is always one page.
        e.Graphics.DrawImage(PictureBox1.Image, e.MarginBounds)
        e.HasMorePages = False
    End Sub
    Public Sub Kakko(ByVal xx As Integer, ByVal yy As Integer, ByVal bai As Integer)

        Dim img As New Bitmap(30, 60)
        Dim gr = System.Drawing.Graphics.FromImage(img)
        gr.FillRectangle(System.Drawing.Brushes.White, 0, 0, 30, 60)

        gr.DrawString("{", fntc, System.Drawing.Brushes.Black, 0, 0)

        ' The brace is drawn at 30×60, then stretched to height bai and shifted 10 left and 13 up.
        g3.DrawImage(img, xx - 10, yy - 13, 30, bai)
        gr.Dispose() : img.Dispose()

    End Sub
    Public Sub Gkakko(ByVal xx As Integer, ByVal yy As Integer, ByVal bai As Integer)

        Dim img As New Bitmap(30, 60)
        Dim gr = System.Drawing.Graphics.FromImage(img)
        gr.FillRectangle(System.Drawing.Brushes.White, 0, 0, 30, 60)

        gr.DrawString("{", fntc, System.Drawing.Brushes.Black, 0, 0)

        ' Same as Kakko, but draws onto g instead of g3.
        g.DrawImage(img, xx - 10, yy - 13, 30, bai)
        gr.Dispose() : img.Dispose()


    End Sub
End Class
