''' <summary>
''' Opens the Form55 sheet from menu Button15 in the constructor, then drives it by clicking named
''' controls and reads its private fields and methods through reflection. It checks that each of the
''' seven generated problems, in each of three variants, agrees with a single distance relation, and
''' it also covers the answer row, the step display, printing, the option shuffle and the hint
''' windows. The last tests call the sheet's string helpers and its line drawer Gyou2 directly,
''' measuring the drawn pixels on the sheet's own bitmap.
''' </summary>
Public Class Form55Tests
    Inherits Sousa

    Private ReadOnly sheet As 速さ.Form55

    Public Sub New()
        sheet = Hiraku(Of 速さ.Form55)("Button15")
    End Sub

    ' The numbers of each problem text in order, then the answer, by variant (距離, 時間, 速さ):
    ' L train length [m], L1 and L2 the up and down trains, s and v speeds [km/時], T [分], D [km].
    Private Shared ReadOnly junban(,) As String = {
        {"L v T D", "L v D T", "L D T v"},
        {"L1 s L2 v T D", "L1 s L2 v D T", "L1 s L2 D T v"},
        {"L1 s L2 v T D", "L1 s D L2 v T", "L1 s D L2 T v"}}
    ''' <summary>
    ''' Problem k's answer is held in the field kotae(k − 1), in problem order.
    ''' </summary>
    Private Shared ReadOnly kotae() As String = {"kota10", "kota20", "kota30", "kota40", "kota60", "kota80", "kota90"}

    <Theory>
    <InlineData("Button6", 0)>
    <InlineData("Button7", 1)>
    <InlineData("Button8", 2)>
    Public Sub J19_J24_EachAnswerAgreesWithTheNumbersOfItsProblem(botan As String, henka As Integer)
        ' Button6, Button7 or Button8 picks the variant henka before Button2 makes the problems.
        Osu(sheet, botan)
        Osu(sheet, "Button2")
        For k = 1 To 7
            ' Problems 1 to 4 use row 0, problems 5 and 6 use row 1, and problem 7 uses row 2; the
            ' last role in each row names the answer.
            Dim roles() As String = junban(If(k < 5, 0, If(k < 7, 1, 2)), henka).Split(" "c)
            Dim n() As Double = Kazu(Fld(sheet, "monst" & k))
            ' Each text holds one number fewer than its roles, because the missing one is the
            ' answer.
            Assert.Equal(roles.Length - 1, n.Length)
            ' L, L1, L2 and s start at 0, so a problem without them adds nothing to the formulas
            ' below.
            Dim a As New Dictionary(Of String, Double) From {{"L", 0}, {"L1", 0}, {"L2", 0}, {"s", 0}}
            For j = 0 To n.Length - 1
                a(roles(j)) = n(j)
            Next
            a(roles.Last()) = Kazu(Fld(sheet, kotae(k - 1))).Single()
            ' (s + v) km per hour over T minutes gives km; for one train s stays 0, so v = 60 and
            ' T = 3 give 3 km.
            Dim hasitta As Double = (a("s") + a("v")) * a("T") / 60
            ' The corrections are in metres per problem, then divided by 1000 to give km. For
            ' example, in problem 4, 3 km + 200 m gives D = 3.2.
            Dim hosei() As Double = {0, -a("L"), 0, a("L"), 0, -a("L1") - a("L2"), a("L2")}
            Assert.Equal(hasitta + hosei(k - 1) / 1000, a("D"), 9)
        Next
        ' At least 500 dark pixels across a three-pixel strip at y 199 to 201 show something drawn
        ' under problem 1.
        Assert.True(Kuro(Sheetimage(sheet), New Rectangle(50, 199, 550, 3)) > 500)
    End Sub

    <Fact>
    Public Sub J19_AnswerRowFollowsTheRadioButtons()
        Osu(sheet, "Button2")
        ' The answer row is shown by default; after RadioButton2, nothing dark remains below 1805
        ' in the left half.
        Assert.True(Kuro(Sheetimage(sheet), New Rectangle(0, 1840, 1310, 60)) > 100)
        Osu(sheet, "RadioButton2")
        Osu(sheet, "Button2")
        Assert.Equal(0, Kuro(Sheetimage(sheet), New Rectangle(0, 1805, 640, 145)))
    End Sub

    <Fact>
    Public Sub J20_J21_StepsAreDrawnAndButton4OrAClickBringsBackTheProblems()
        Dim steps As New Rectangle(40, 230, 600, 70)
        Osu(sheet, "Button4")
        ' Before any Button2 click, Button4 leaves PictureBox1 empty.
        Assert.Null(Sheetimage(sheet))
        Osu(sheet, "Button2")
        ' The dark count of the problem area is kept, so it can be compared after Button4 restores
        ' the problems.
        Dim problems As Integer = Kuro(Sheetimage(sheet), New Rectangle(0, 0, 655, 200))
        Assert.Equal(0, Kuro(Sheetimage(sheet), steps))
        Osu(sheet, "Button3")
        Assert.NotEqual("", Fld(sheet, "totyu11"))
        Assert.True(Kuro(Sheetimage(sheet), steps) > 100)
        Osu(sheet, "Button4")
        Assert.Equal(0, Kuro(Sheetimage(sheet), steps))
        Assert.Equal(problems, Kuro(Sheetimage(sheet), New Rectangle(0, 0, 655, 200)))
        Osu(sheet, "Button3")
        ' OnClick is protected, so it is called by reflection to act like a click on the picture.
        Yobu(sheet.Controls.Find("PictureBox1", True).Single(), "OnClick", EventArgs.Empty)
        Assert.Equal(0, Kuro(Sheetimage(sheet), steps))
    End Sub

    <Fact>
    Public Sub J22_PrintPageStretchesTheSheetToTheMargins()
        Osu(sheet, "Button2")
        Insatukensa(sheet)
    End Sub

    <Fact>
    Public Sub J23_ShuffleLeavesOneOptionCheckedInEachGroupAndUsesAll()
        Dim seen As New HashSet(Of String)
        For i = 1 To 50
            Osu(sheet, "Button5")
            For g = 1 To 7
                Dim checkedOnes = sheet.Controls.Find("GroupBox" & g, True).Single().Controls.OfType(Of RadioButton)().Where(Function(r) r.Checked).ToList()
                Assert.Single(checkedOnes)
                ' Each entry joins the group number with the text of its checked option.
                seen.Add(g & checkedOnes(0).Text)
            Next
        Next
        ' 21 is 7 groups × 3 options, so over 50 shuffles every option must have come up at least
        ' once.
        Assert.Equal(21, seen.Count)
    End Sub

    <Fact>
    Public Sub J24_AllButtonsCheckTheSameVariantInEveryGroup()
        ' Shuffling first means Button7 has to reset mixed choices, not just keep them.
        Osu(sheet, "Button5")
        Osu(sheet, "Button7")
        For g = 1 To 7
            Assert.Equal("時間", sheet.Controls.Find("GroupBox" & g, True).Single().Controls.OfType(Of RadioButton)().Single(Function(r) r.Checked).Text)
        Next
    End Sub

    <Fact>
    Public Sub J25_HintWindowsShowTheirHintsAndCloseWithTheSheet()
        Osu(sheet, "Button9")
        Osu(sheet, "Button10")
        Dim hint1 = Application.OpenForms.OfType(Of 速さ.Form42)().Single()
        Dim hint2 = Application.OpenForms.OfType(Of 速さ.Form43)().Single()
        Assert.Equal("1～4ヒント", hint1.Text)
        Assert.Contains("列車の走行距離＝トンネルの長さ＋列車の長さ", hint1.Controls.Find("Label1", True).Single().Text)
        Assert.Equal("5～7ヒント", hint2.Text)
        Assert.Contains("2列車の走行距離＋下り列車の長さ＝橋の長さ", hint2.Controls.Find("Label1", True).Single().Text)
        ' Closing the sheet must also dispose both hint windows.
        sheet.Close()
        Assert.True(hint1.IsDisposed)
        Assert.True(hint2.IsDisposed)
    End Sub

    <Fact>
    Public Sub Rules_LenBSLeftSRightSaisyousu()
        ' Full-width characters count 2 and half-width characters count 1, so "速a" gives 3.
        Assert.Equal(3, 速さ.Form55.LenB("速a"))
        Assert.Equal(0, 速さ.Form55.LenB(""))
        Assert.Equal("速さ", 速さ.Form55.SLeft("速さ距離", 2))
        Assert.Equal("距離", 速さ.Form55.SRight("速さ距離", 2))
        ' A count past the string's length returns the whole string.
        Assert.Equal("速さ", 速さ.Form55.SRight("速さ", 5))
        ' Saisyousu returns the least common multiple.
        Assert.Equal(12, sheet.Saisyousu(4, 6))
        Assert.Equal(36, sheet.Saisyousu(12, 18))
    End Sub

    ' #2689/100#: the numerator is 4 half-width digits, 56 px; #7/速さ#: the denominator is two
    ' full-width characters, 56 px; #mw/ab#: m and w take 22 px each. The bar spans the wider
    ' part plus 13 px.
    <Theory>
    <InlineData("#2689/100#", 56)>
    <InlineData("#7/速さ#", 56)>
    <InlineData("#mw/ab#", 44)>
    Public Sub Mojinagasa_GivesTheFractionBarTheWidthOfTheWiderPart(bunsu As String, haba As Integer)
        ' Counts dark pixels along one row of the crop, which is sheet row 125, starting at x 290.
        Dim bar As Integer = Kuro(Egaku(bunsu), New Rectangle(290, 35, 200, 1))
        Assert.Equal(haba + 14, bar)
    End Sub

    Private Function Egaku(ByVal st As String) As Bitmap
        ' Draws on the sheet's own bitmap after clearing it, so whatever the sheet showed is
        ' overwritten.
        Dim img As Bitmap = Fld(sheet, "img")
        Graphics.FromImage(img).Clear(Color.White)
        sheet.Gyou2(300, 100, st, 20, Brushes.Black, "m")
        ' The crop keeps rows 90 to 169 and x 0 to 499 around the line drawn at y 100.
        Return img.Clone(New Rectangle(0, 90, 500, 80), img.PixelFormat)
    End Function

    ' A fraction over 1 is drawn in the line as its numerator, where the pen stands.
    <Fact>
    Public Sub Gyou2_DrawsAFractionOverOneAtThePen()
        Dim img As Bitmap = Egaku("#7/1#")
        ' Nothing may be dark left of x 290, while something must appear between 295 and 334, just
        ' after the pen at 300.
        Assert.Equal(0, Kuro(img, New Rectangle(0, 0, 290, 80)))
        Assert.True(Kuro(img, New Rectangle(295, 0, 40, 80)) > 0)
    End Sub

    ' Ŵ in a denominator is drawn as the "/" that it stands for, in the denominator's place, also
    ' after Þ has lowered the denominators.
    <Theory>
    <InlineData("")>
    <InlineData("Þ")>
    Public Sub Gyou2_DrawsŴInADenominatorAsASlash(mae As String)
        Dim kitai As Bitmap = Egaku(mae & "#1/2/3#")
        Dim img As Bitmap = Egaku(mae & "#1/2Ŵ3#")
        For x = 0 To img.Width - 1
            For y = 0 To img.Height - 1
                ' The whole crop must match pixel for pixel.
                Assert.Equal(kitai.GetPixel(x, y), img.GetPixel(x, y))
            Next
        Next
    End Sub
End Class
