''' <summary>
''' Opens problem sheets from the menu, makes their problems with Button2 and reads monst and kota
''' by reflection to check each answer against the numbers in its text. The answers must be whole
''' numbers, and each sheet has its own relation. The graph sheets are checked by dark pixels at
''' points their lines pass, using the positions from Iti and Gurafuzu. The answer row and printing
''' are checked on single sheets.
''' </summary>
Public Class SheetTests
    Inherits Sousa

    Private Shared Function Mps(ByVal namae As String, ByVal atai As Double) As Double
        ' Converts to metres per second, so 時速 72 and 分速 1200 both give 20, and any other name,
        ' such as 秒速, is left unchanged.
        Return atai * If(namae = "時速", 1000 / 3600, If(namae = "分速", 1 / 60, 1))
    End Function

    <Theory>
    <InlineData("Button9")>
    <InlineData("Button10")>
    <InlineData("Button11")>
    <InlineData("Button12")>
    <InlineData("Button16")>
    <InlineData("Button17")>
    Public Sub J27_NewProblemsAreTenAndEachAnswerAgreesWithItsNumbers(botan As String)
        Osu(menu, botan)
        Dim f = Application.OpenForms.OfType(Of 速さ.Mondaisyuu)().Single()
        Osu(f, "Button2")
        ' Fld searches base classes too, so it finds these arrays in Mondaisyuu.
        Dim monst() As String = Fld(f, "monst"), kota() As String = Fld(f, "kota")
        Assert.Equal(10, monst.Length)
        Dim muki As New HashSet(Of String)
        For i = 0 To 9
            Dim n() As Double = Kazu(monst(i)), x As Double = Kazu(kota(i)).Single()
            Select Case botan
                Case "Button9"
                    ' The first two characters name the units, and the six distinct pairs expected
                    ' at the end show that the conversion directions vary.
                    muki.Add(monst(i).Substring(0, 2) & kota(i).Substring(0, 2))
                    Assert.Equal(Mps(monst(i).Substring(0, 2), n(0)), Mps(kota(i).Substring(0, 2), x), 9)
                Case "Button10"
                    Assert.Equal(n(0) / n(1), x)
                    Assert.StartsWith(If(monst(i).Contains("km"), "時速", "分速"), kota(i))
                Case "Button11"
                    Assert.Equal(n(0) * n(1), x)
                Case "Button12"
                    Assert.Equal(n(1) / n(0), x)
                Case "Button16"
                    ' n(0) and n(1) are the first train's length and speed, n(2) is the bridge or
                    ' the second train's length, and n(3) is the second speed; for example, (200 +
                    ' 250) ÷ (20 + 25) = 10.
                    If monst(i).Contains("橋") Then
                        Assert.Equal((n(0) + n(2)) / n(1), x)
                    ElseIf monst(i).Contains("追いこす") Then
                        Assert.Equal((n(0) + n(2)) / (n(1) - n(3)), x)
                    Else
                        Assert.Equal((n(0) + n(2)) / (n(1) + n(3)), x)
                    End If
                Case "Button17"
                    If monst(i).Contains("兄") Then
                        ' The answer x must satisfy n0 × (n1 + x) = n2 × x.
                        Assert.Equal(n(0) * (n(1) + x), n(2) * x)
                    Else
                        Assert.Equal(n(0), (n(2) + n(3)) * x)
                    End If
            End Select
            ' Every answer must be a whole number.
            Assert.Equal(Math.Floor(x), x)
        Next
        If botan = "Button9" Then Assert.Equal(6, muki.Count)
    End Sub

    ' A graph is 540 px square from (70, 200) of its quarter of the sheet: 1 minute is 54 px
    ' across (10 minutes) or 36 px (15 minutes), and 1 m is 0.54 px or 0.45 px up.
    <Fact>
    Public Sub J14_GraphSheetAsksTheSpeedAndDistanceOfTheDrawnLine()
        Dim f = Hiraku(Of 速さ.Form31)("Button13")
        Osu(f, "Button2")
        Dim hayasa() As Integer = Fld(f, "hayasa")
        For i = 0 To 3
            Dim fun As Double = Kazu(CType(Fld(f, "monst"), String())(i)).Single()
            ' The answer is the speed, then the speed times the minutes given in the text.
            Assert.Equal({hayasa(i), hayasa(i) * fun}, Kazu(CType(Fld(f, "kota"), String())(i)))
            ' With four problems there are 2 per column, so a graph's bottom is at row offset + 10
            ' + 200 + 540; the check is at 5 minutes, 270 px right, and 5 × speed metres up.
            Dim y As Integer = (i Mod 2) * 900 + 10 + 740 - CInt(5 * hayasa(i) * 0.54)
            Assert.True(Kuro(Sheetimage(f), New Rectangle((i \ 2) * 655 + 70 + 270 - 2, y - 2, 5, 5)) > 0)
        Next
    End Sub

    <Fact>
    Public Sub J15_GraphSheetTwoLinesCrossWhereTheAnswerSays()
        Dim f = Hiraku(Of 速さ.Form35)("Button14")
        Osu(f, "Button2")
        For i = 0 To 3
            Dim a As Integer = CType(Fld(f, "hayasaA"), Integer())(i), b As Integer = CType(Fld(f, "okure"), Integer())(i), c As Integer = CType(Fld(f, "hayasaB"), Integer())(i)
            Assert.Equal({a, b, c}, Kazu(CType(Fld(f, "monst"), String())(i)).Take(3))
            Dim ans() As Double = Kazu(CType(Fld(f, "kota"), String())(i))
            ' A starts at minute 0 and B at minute b, so both reach ans(1) at ans(0); for example,
            ' a = 60, b = 4 and c = 80 meet at 16 minutes and 960 m.
            Assert.Equal(a * ans(0), ans(1))
            Assert.Equal(c * (ans(0) - b), ans(1))
            Dim p As New Point((i \ 2) * 655 + 70 + CInt(ans(0) * 36), (i Mod 2) * 900 + 10 + 740 - CInt(ans(1) * 0.45))
            Assert.True(Kuro(Sheetimage(f), New Rectangle(p.X - 2, p.Y - 2, 5, 5)) > 0)
        Next
    End Sub

    <Fact>
    Public Sub J27_AnswerRowFollowsTheRadioButtons()
        Dim f = Hiraku(Of 速さ.Form15)("Button10")
        Osu(f, "Button2")
        ' The answers fill the band from y 1830 to 1869.
        Assert.True(Kuro(Sheetimage(f), New Rectangle(0, 1830, 1310, 40)) > 100)
        Osu(f, "RadioButton2")
        Osu(f, "Button2")
        Assert.Equal(0, Kuro(Sheetimage(f), New Rectangle(0, 1805, 640, 145)))
    End Sub

    <Fact>
    Public Sub J27_PrintPageStretchesTheSheetToTheMargins()
        Dim f = Hiraku(Of 速さ.Form16)("Button11")
        Osu(f, "Button2")
        Insatukensa(f)
    End Sub
End Class
