''' <summary>
''' Opens each lesson window from its menu button and checks its title and that Label1 holds one
''' worked rule. Graph lessons must show dark pixels at a point their line passes, and all other
''' lessons must leave PictureBox1 empty.
''' </summary>
Public Class LessonTests
    Inherits Sousa

    <Theory>
    <InlineData("Button1", "速さの意味1", "A：120[km]÷2[時間]＝60[km/時]")>
    <InlineData("Button2", "速さの意味2", "秒速：1秒間に進む距離")>
    <InlineData("Button3", "速さ距離時間", "時間：120[km]÷40[km/時]＝3[時間]")>
    <InlineData("Button4", "単位計算意味", "600[m/分]÷60＝10[m/秒]")>
    <InlineData("Button5", "速さとグラフ", "400[m]÷5[分]＝80[m/分]")>
    <InlineData("Button6", "速さとグラフ2", "180[m/分]×(15－10)[分]＝900[m]")>
    <InlineData("Button7", "速さと速度", "60[km/時]－40[km/時]＝20[km/時]")>
    <InlineData("Button8", "平均の速さ", "120[km]÷(1＋2)[時間]＝40[km/時]")>
    Public Sub J26_LessonWindowShowsItsRule(botan As String, title As String, rule As String)
        Osu(menu, botan)
        Dim f As Form = Application.OpenForms.OfType(Of 速さ.Setumei)().Single()
        Assert.Equal(title, f.Text)
        Assert.Contains(rule, f.Controls.Find("Label1", True).Single().Text)
        Dim graph As Image = Sheetimage(f)
        If title.Contains("グラフ") Then
            ' The line of 分速80m passes 5 minutes at 400 m; the two lines of 速さとグラフ2 cross at 15 minutes and 900 m.
            Dim p As Point = If(botan = "Button5", New Point(60 + 250, 540 - 200), New Point(60 + 375, 540 - 375))
            Assert.True(Kuro(graph, New Rectangle(p.X - 2, p.Y - 2, 5, 5)) > 0)
        Else
            Assert.Null(graph)
        End If
    End Sub
End Class
