' Builds a printable worksheet of seven randomly generated motion problems about trains passing
' through tunnels or over bridges, and draws a small diagram for each one. For each problem, three
' radio buttons pick one of three variants: find the length, find the minutes, or find the speed.
' Random integers are drawn, then distances are reduced to lowest-terms fractions with
' trial-division common-divisor loops. The results are written into shared string fields for the
' problem text, the answer and the solution steps. Variants that state a length inside the problem
' text redraw until that length has at most one decimal place. At the end, the seven texts are
' passed to Gyou2 at positions derived from the spacing d, an answer row is optionally added, and
' the finished image is handed to PictureBox1.
Partial Public Class Form55

    Sub Mondaihyouji()
        ' These locals are reused across several problems rather than owned by one. For example, t
        ' is the speed in problem 1 and again the down-train speed in problem 6, so a value read
        ' after a later problem's block no longer belongs to the earlier problem.
        Dim q, s, t, u, v, w, x, y, z, ar, a, b, c, d, e, f As Integer
        ' Slots 1 to 7 hold the variant chosen for problems 1 to 7, and slot 0 is never read. The
        ' array is created fresh on each call, so a problem whose three radio buttons are all
        ' unchecked keeps 0 and falls into its Case 0 variant.
        Dim i(7) As Integer
        ' Every output string is blanked first. Each variant fills only some of these fields (for
        ' example, only some variants set totyu53 or kota41), so anything a variant leaves out
        ' stays empty instead of showing text from the previous run.
        monst0 = ""
        monst1 = ""
        monst2 = ""
        monst3 = ""
        monst4 = ""
        monst5 = ""
        monst6 = ""
        monst7 = ""
        kota1 = ""
        kota2 = ""
        kota3 = ""
        kota4 = ""
        kota5 = ""
        kota6 = ""
        kota7 = ""
        kota8 = ""
        kota9 = ""
        kotaa = ""
        kotab = ""
        kota10 = ""
        kota20 = ""
        kota30 = ""
        kota40 = ""
        kota50 = ""
        kota60 = ""
        kota70 = ""
        kota80 = ""
        kota90 = ""
        totyu1 = ""
        totyu2 = ""
        totyu3 = ""
        totyu4 = ""
        totyu5 = ""
        totyu6 = ""
        totyu7 = ""
        totyu8 = ""
        totyu9 = ""
        totyu11 = ""
        totyu21 = ""
        totyu31 = ""
        totyu41 = ""
        totyu51 = ""
        totyu61 = ""
        totyu71 = ""
        totyu81 = ""
        totyu91 = ""
        totyu12 = ""
        totyu22 = ""
        totyu32 = ""
        totyu42 = ""
        totyu52 = ""
        totyu62 = ""
        totyu72 = ""
        totyu82 = ""
        totyu92 = ""
        totyu53 = ""
        totyu73 = ""
        totyu83 = ""
        kota21 = ""
        kota41 = ""
        kota51 = ""
        kota71 = ""
        kota91 = ""
        kota81 = ""
        ' d is the vertical pitch between problems in the left column: problem k starts at y =
        ' (k-1)*d. The tighter 430 is used when the answer row is requested, so the fourth left
        ' problem (at 3*430 = 1290) and its diagram stay above the separator drawn at y 1810. With
        ' 480 the fourth problem starts at 1440.
        If RadioButton1.Checked = True Then
            d = 430
        Else
            d = 480
        End If
        ' Paints the whole 1310 by 1950 sheet white first, so shapes and text from the previous
        ' worksheet cannot show through.
        g.FillRectangle(Brushes.White, 0, 0, 1310, 1950)
        ' pen1 is switched to dotted below and outlines every tunnel or bridge box. penBold draws
        ' the track, and pen2 outlines each train. All are disposed at the end of the method.
        Dim pen1 As New System.Drawing.Pen(Color.Black, 1)
        Dim penBold As New System.Drawing.Pen(Color.Black, 2)
        Dim pen2 As New System.Drawing.Pen(Color.Black, 1)
        Dim font3 As New Font("ＭＳ 明朝", 12)
        pen1.DashStyle = Drawing2D.DashStyle.Dot


        '代入15，16，21

        b = 0
        ' a is the horizontal text base: every Gyou2 call uses a - 30, so left-column text starts
        ' at x 10 and right-column text at x 665 once e = 655 is added. b = 0 is the vertical base
        ' that the problem offsets are added to.
        a = 40
        ' p and s1 are the working numerator and denominator shared by every fraction step below.
        ' u1 and v1 are a scratch copy used only to test whether p/s1 has at most one decimal
        ' place. The remaining names hold per-problem random values.
        Dim p, s1, u1, v1, aa, gg, jj, pp, oo, al, ac, ad, am, ae, af As Integer
        Dim ku_u As Integer
        '①
        ku_u = 0
        ' Diagram geometry used by all seven problems: the track runs at y 200 + ku_u from x 50 to
        ' 600; the dotted 350 by 50 box spans x 150 to 500 and stands for the tunnel or bridge.
        ' Each train is a 50 by 15 box resting on the track, with four wheel dots at x offsets 5,
        ' 10, 35 and 40.
        g.DrawLine(penBold, 50, 200 + ku_u, 600, 200 + ku_u)
        g.DrawRectangle(pen1, 150, 150 + ku_u, 350, 50)
        Dim wi As Integer
        wi = 0
        ' The first train spans x 100 to 150, so its front is exactly at the tunnel mouth (x 150),
        ' which matches this problem's starting moment.
        g.DrawRectangle(pen2, 100 + wi, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi, 194 + ku_u, 5, 5)
        ' Moved to x 450 to 500, the train's front now touches the tunnel exit at x 500: the front
        ' has travelled exactly one tunnel length. This rectangle's y omits ku_u, which is 0 for
        ' this first diagram.
        wi = 350
        g.DrawRectangle(pen2, 100 + wi, 180, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi, 194 + ku_u, 5, 5)


        ' Maps the three radio buttons to variant 0, 1 or 2. The checks run in order, so if more
        ' than one were checked, the last checked one would decide.
        If RadioButton3.Checked = True Then i(1) = 0
        If RadioButton4.Checked = True Then i(1) = 1
        If RadioButton5.Checked = True Then i(1) = 2

        ' Variant 0 gives the train and the time and asks for the tunnel length. Because timing
        ' runs from the front entering to the front starting to leave, the distance travelled
        ' equals the tunnel length and the train length plays no part in the answer.
        Select Case i(1)
            Case 0
                '2012年素数4-16*3
                w = rnd.Next(5, 21) * 10
                ' The raw train length, speed and minutes are also stored in the nuu, suu and tuu
                ' fields (here suffix 10 for problem 1). This method only writes them.
                nuu10 = w
                t = rnd.Next(8, 15) * 5
                suu10 = t
                aa = rnd.Next(4, 16) * 3
                tuu10 = aa
                monst1 = "  全長" & w.ToString & "@m@で毎時" & t.ToString & "@km@で走っている貨物列車が，トンネルに入ったところから出始めるまでに" & aa.ToString & "分かかった。トンネルの長さを求めなさい。"
                ' Distance in km = speed (km/h) × minutes / 60. It is kept as the fraction p/s1
                ' with s1 = 60 so it can be shown exactly. Example: t = 40, aa = 12 gives 480/60.
                p = t * aa
                s1 = 60
                ' Finds the greatest common divisor by trial division: every yakusuu from 1 to s1
                ' that divides both p and s1 overwrites ar, so the last and largest one remains.
                ' Since 1 always divides both, ar is always set even though it still holds a value
                ' from an earlier step. For 480/60, ar ends at 60.
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                ' Both divisions are exact because ar divides p and s1. 480/60 becomes 8/1.
                p = p / ar
                s1 = s1 / ar
                ' A denominator of 1 prints as a whole number. Otherwise the fraction is written
                ' as "#p/s1#", the markup used for fractions throughout these strings. Example:
                ' 455/60 reduces to 91/12 and prints as "#91/12#".
                If s1 = 1 Then
                    kota1 = p.ToString
                Else
                    kota1 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                ' The kotaN0 strings (kota10 to kota90) carry the answer with its unit; they are
                ' the values printed in the optional answer row at the bottom of the sheet.
                kota10 = kota1 & "@km@"
                totyu1 = "列車の頭から進んだ頭までがトンネルの長さ"
                ' Solution step: speed × minutes/60 hours = distance. The minutes appear as the
                ' unreduced "#aa/60#" while the result uses the reduced kota1.
                totyu11 = t.ToString & "[@km@/時]×#" & aa.ToString & "/60#[時間]=" & kota1 & "[@km@]"
            Case 1
                ' Variant 1 states the tunnel length in the problem text and asks for the minutes.
                ' The whole draw is repeated until that length can be written with at most one
                ' decimal place.
                Do
                    w = rnd.Next(5, 21) * 10
                    nuu10 = w
                    t = rnd.Next(35, 71)
                    suu10 = t
                    aa = rnd.Next(4, 16) * 3
                    tuu10 = aa
                    p = t * aa
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota1 = p.ToString
                    Else
                        kota1 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    ' Decimal test: p/s1 has at most one decimal place exactly when 10p/s1 is a
                    ' whole number, that is, when 10p over s1 reduces to a denominator of 1.
                    ' Example: t = 37, aa = 12 gives 444/60 = 37/5, then 370/5 reduces to 74/1, so
                    ' it is accepted (7.4 km). With aa = 15, 555/60 = 37/4 and 370/4 reduces to
                    ' 185/2, so it is rejected and redrawn.
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' Once accepted, kota1 is replaced by the decimal form (for example "7.4") because
                ' it is embedded in the question text. The fraction markup built inside the loop
                ' is discarded.
                kota1 = (p / s1).ToString
                kota10 = aa.ToString & "分"
                totyu1 = "トンネルの長さ=列車の進んだ距離より"
                ' The step divides the stated length by the speed. Since the length came from t ×
                ' aa/60, the quotient is exactly aa/60 hours, and the answer is aa minutes.
                totyu11 = kota1 & "[@km@]÷" & t.ToString & "[@km@/時]=#" & aa.ToString & "/60#[時間]=" & aa.ToString & "[分]"
                monst1 = "  全長" & w.ToString & "@m@で毎時" & t.ToString & "@km@で走っている貨物列車が，長さ" + kota1 + "@km@のトンネルに入った。トンネルに入ってから出始めるまでに何分かかったか求めなさい。"

            Case 2
                ' Variant 2 uses the same accepted-length loop, but the problem gives the length
                ' and the minutes and asks for the speed, so the answer string is the drawn speed
                ' t.
                Do
                    w = rnd.Next(5, 21) * 10
                    nuu10 = w
                    t = rnd.Next(35, 71)
                    suu10 = t
                    aa = rnd.Next(4, 16) * 3
                    tuu10 = aa
                    p = t * aa
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota1 = p.ToString
                    Else
                        kota1 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' Same decimal conversion as variant 1. The stated length is t × aa/60 km, so the
                ' speed recovered in the step below is exactly t.
                kota1 = (p / s1).ToString
                kota10 = "毎時" & t.ToString & "@km@"
                totyu1 = "トンネルの長さ=列車の進んだ距離より"
                ' Solution step: length ÷ (aa/60 hours) = speed.
                totyu11 = kota1 & "[@km@]÷#" & aa.ToString & "/60#[時間]=" & t.ToString & "[@km@/時]"
                monst1 = "  速さが一定で全長" & w.ToString & "@m@の列車が，長さ" + kota1 + "@km@のトンネルに入り始めてから出始めるまでに" & aa.ToString & "分かかった。列車の速さは毎時@km@か求めなさい。"
        End Select

        ' c shifts the second train of a diagram sideways relative to wi. It is 0 for the first
        ' train here.
        c = 0

        '⑤
        ku_u = d
        ' Problem 2's diagram sits one pitch d below problem 1, and its first train again has its
        ' front at the tunnel mouth.
        g.DrawLine(penBold, 50, 200 + ku_u, 600, 200 + ku_u)
        g.DrawRectangle(pen1, 150, 150 + ku_u, 350, 50)

        wi = 0
        g.DrawRectangle(pen2, 100 + wi, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c, 194 + ku_u, 5, 5)
        ' Adding c = 50 places the second train at x 500 to 550, so its tail is at the tunnel
        ' exit: the train has fully left. The timing in problem 2 therefore covers the tunnel plus
        ' the train's own length.
        c = 50
        wi = 350
        g.DrawRectangle(pen2, 100 + wi + c, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c, 194 + ku_u, 5, 5)

        ' Same three-way variant selection as problem 1, stored in slot 2.
        If RadioButton6.Checked = True Then i(2) = 0
        If RadioButton7.Checked = True Then i(2) = 1
        If RadioButton8.Checked = True Then i(2) = 2


        ' Variant 0 of problem 2 is timed from the front entering to the tail leaving. The
        ' distance travelled is tunnel length plus train length, so the tunnel is the distance
        ' minus x metres.
        Select Case i(2)
            Case 0
                'ト（トンネルと列車についての問題）

                'part1l13右側
                x = rnd.Next(5, 21) * 10
                ' x is the train length in metres and is later divided by 1000 to get km. u and gg
                ' are the speed and minutes.
                nuu20 = x
                u = rnd.Next(8, 15) * 5
                suu20 = u
                gg = rnd.Next(4, 16) * 3
                tuu20 = gg
                monst2 = "  全長" & x.ToString & "@m@で毎時" & u.ToString & "@km@で走っている貨物列車が，トンネルに入ったところから完全に出たところまでに" & gg.ToString & "分かかった。トンネルの長さを求めなさい。"
                ' The first fraction is the distance travelled. Example: u = 40, gg = 12 gives
                ' 480/60 = 8 km, and kota2 = "8".
                p = u * gg
                s1 = 60
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota2 = p.ToString
                Else
                    kota2 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                totyu2 = u.ToString & "[@km@/時]×#" & gg.ToString & "/60#[時間]=" & kota2 & "[@km@]"

                '水色部分
                p = 1000 * p - x * s1
                ' Together with the line above, this puts distance − x/1000 over the common
                ' denominator 1000·s1. Continuing the example with x = 150: (8000 − 150)/1000 =
                ' 7850/1000, which reduces by 50 to 157/20 = 7.85 km. The result is positive
                ' because the smallest speed and time give at least 8 km while x is at most 200 m.
                s1 = 1000 * s1
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota20 = p.ToString
                Else
                    kota20 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                ' The first step line explains that the tunnel is shorter than the distance by one
                ' train length. The second line shows the subtraction with x written as a decimal
                ' km value.
                totyu21 = "トンネルは貨物列車分短いので"
                totyu22 = kota2 & "[@km@]-" & (x / 1000).ToString & "[@km@]=" & kota20 & "[@km@]"

                ' The unit is appended only after kota20 has been used without a unit inside
                ' totyu22.
                kota20 = kota20 & "@km@"
                'part1l13右側
            Case 1
                '水色部分
                Do
                    ' Variant 1 of problem 2 gives the tunnel length and asks for the minutes.
                    ' Inside the loop, the tunnel length is computed as distance − train length
                    ' and the draw is redrawn until that length has at most one decimal place.
                    x = rnd.Next(5, 21) * 10
                    nuu20 = x
                    u = rnd.Next(35, 76)
                    suu20 = u
                    ' Unlike variant 0, the minutes here can be any integer in the range instead
                    ' of a multiple of 3; the decimal check is what keeps the stated length
                    ' printable.
                    gg = rnd.Next(5, 50)
                    tuu20 = gg
                    p = u * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota2 = p.ToString
                    Else
                        kota2 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    ' Subtracts the train length, as in variant 0. Example: u = 45, gg = 20 gives
                    ' 15 km; with x = 100, (15000 − 100)/1000 reduces to 149/10, which passes the
                    ' decimal test as 14.9 km.
                    p = 1000 * p - x * s1
                    s1 = 1000 * s1
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota2 = p.ToString
                    Else
                        kota2 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    ' The decimal test applies to the tunnel length after the train length is
                    ' subtracted, because that is the value printed in the question.
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' kota2 becomes the decimal tunnel length for the question. kota20 temporarily
                ' holds the bare minutes, which totyu22 below reads before it is overwritten.
                kota2 = (p / s1).ToString
                kota20 = gg.ToString
                monst2 = "  全長" & x.ToString & "@m@で毎時" & u.ToString & "@km@で走っている貨物列車が，長さ" + kota2 + "@km@のトンネルに入った。トンネルに入ってから完全に出たところまでに何分かかったか求めなさい。"
                totyu2 = "列車の走行距離はトンネルより列車分長いので"
                '赤
                p = 1000 * p + s1 * x
                ' Together with the line above, this adds the train length back onto the tunnel
                ' length to get the distance travelled. Continuing the example: 149/10 + 100/1000
                ' = 150000/10000 = 15/1, so kota21 = "15".
                s1 = 1000 * s1
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota21 = p.ToString
                Else
                    kota21 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                ' Shows tunnel + train length = distance, with x written as a decimal km value.
                totyu21 = kota2 & "[@km@]+" & (x / 1000).ToString & "[@km@]=" & kota21 & "[@km@]"
                ' Distance ÷ speed equals gg/60 hours. It relies on kota20 still holding the bare
                ' minutes set above.
                totyu22 = kota21 & "[@km@]÷" & u.ToString & "[@km@/時]=#" & kota20 & "/60#[時間]=" & kota20 & "[分]"
                ' Only now does kota20 take its final answer form with the minutes unit.
                kota20 = gg.ToString & "分"
            ' Variant 2 of problem 2 builds the same accepted tunnel length as variant 1 but asks
            ' for the speed. The answer is therefore the drawn u.
            Case 2
                'ito
                Do
                    x = rnd.Next(5, 21) * 10
                    nuu20 = x
                    u = rnd.Next(35, 76)
                    suu20 = u
                    gg = rnd.Next(5, 50)
                    tuu20 = gg
                    p = u * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota2 = p.ToString
                    Else
                        kota2 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    ' Same subtraction of the train length as variant 1, so the tunnel length
                    ' stated in the question is distance − x/1000.
                    p = 1000 * p - x * s1
                    s1 = 1000 * s1
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota2 = p.ToString
                    Else
                        kota2 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' kota2 becomes the decimal tunnel length embedded in the question. kota20 is set
                ' here and overwritten by the speed answer at the end of this case.
                kota2 = (p / s1).ToString
                kota20 = gg.ToString
                monst2 = "  速さが一定で全長" & x.ToString & "@m@の列車が，長さ" + kota2 + "@km@のトンネルに入り始めてから完全に出るまでに" & gg.ToString & "分かかった。列車の速さは毎時@km@か求めなさい。"
                totyu2 = "列車の走行距離はトンネルより列車分長いので"
                ' Adds the train length back to recover the full distance travelled, which the
                ' step lines divide by the time to give u.
                p = 1000 * p + s1 * x
                s1 = 1000 * s1
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota21 = p.ToString
                Else
                    kota21 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                totyu21 = kota2 & "[@km@]+" & (x / 1000).ToString & "[@km@]=" & kota21 & "[@km@]"
                ' Distance ÷ (gg/60 hours) returns exactly the drawn speed u.
                totyu22 = kota21 & "[@km@]÷#" & gg.ToString & "/60#[時間]=" & u.ToString & "[@km@/時]"
                kota20 = "毎時" & u.ToString & "@km@"

        End Select

        '②
        ku_u = d * 2
        ' Problem 3's diagram, two pitches down. With wi = 50 the first train spans x 150 to 200,
        ' so its tail is at the tunnel mouth and the train is fully inside.
        wi = 50
        c = 0
        ' The same track and dotted tunnel box, redrawn at this problem's vertical offset.
        g.DrawLine(penBold, 50, 200 + ku_u, 600, 200 + ku_u)
        g.DrawRectangle(pen1, 150, 150 + ku_u, 350, 50)

        g.DrawRectangle(pen2, 100 + wi, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c, 194 + ku_u, 5, 5)
        ' The second train sits at x 500 to 550 with its tail at the exit. Tail to tail, the
        ' distance travelled equals the tunnel length.
        c = 50
        wi = 350
        g.DrawRectangle(pen2, 100 + wi + c, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c, 194 + ku_u, 5, 5)

        ' Variant selection for problem 3, stored in slot 3.
        If RadioButton9.Checked = True Then i(3) = 0
        If RadioButton10.Checked = True Then i(3) = 1
        If RadioButton11.Checked = True Then i(3) = 2


        ' Problem 3 is timed from the tail entering to the tail leaving, so in every variant the
        ' distance travelled equals the tunnel length and the train length y appears only in the
        ' text.
        Select Case i(3)
            ' Variant 0 asks for the tunnel length. Its calculation is the same speed × minutes/60
            ' reduction as problem 1 variant 0.
            Case 0
                'ト（トンネルと列車についての問題）

                'part1l13右側
                y = rnd.Next(5, 21) * 10
                ' y is stored as this problem's train length. It is quoted in the question but
                ' never enters the arithmetic.
                nuu30 = y
                v = rnd.Next(8, 15) * 5
                suu30 = v
                gg = rnd.Next(4, 16) * 3
                tuu30 = gg
                ' The question text is built before the answer is computed; it depends only on the
                ' drawn values.
                monst3 = "  全長" & y.ToString & "@m@で毎時" & v.ToString & "@km@で走っている貨物列車が，トンネルに完全に入ったところから完全に出たところまでに" & gg.ToString & "分かかった。トンネルの長さを求めなさい。"
                ' Example: v = 60, gg = 15 gives 900/60, which reduces with common divisor 60 to
                ' 15 km.
                p = v * gg
                s1 = 60
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota3 = p.ToString
                Else
                    kota3 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                kota30 = kota3 & "@km@"
                totyu3 = "列車の後尾から進んだ後尾までがトンネルの長さ"
                totyu31 = v.ToString & "[@km@/時]×#" & gg.ToString & "/60#[時間]=" & kota3 & "[@km@]"
                'part1l19左側
            Case 1
                ' Variant 1 gives the tunnel length and asks for the minutes. It redraws until v ×
                ' gg/60 has at most one decimal place, using the same test as problem 1.
                Do
                    'part1l13右側
                    y = rnd.Next(5, 21) * 10
                    nuu30 = y
                    v = rnd.Next(35, 76)
                    suu30 = v
                    ' The minutes are any integer in the range here, not multiples of 3 as in
                    ' variant 0.
                    gg = rnd.Next(5, 50)
                    tuu30 = gg
                    p = v * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota3 = p.ToString
                    Else
                        kota3 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' Converts the accepted length to its decimal form for the question text.
                kota3 = (p / s1).ToString
                kota30 = gg.ToString & "分"
                ' Uses kota3.ToString, which returns the same string. The question states the
                ' length and asks how many minutes the tail-to-tail passage takes.
                monst3 = "  全長" & y.ToString & "@m@で毎時" & v.ToString & "@km@で走っている貨物列車が，長さ" + kota3.ToString + "@km@トンネルに入った。完全に入ったところから完全に出たところまで何分かったか求めなさい。"
                totyu3 = "列車の後尾から進んだ後尾までがトンネルの長さ"
                totyu31 = kota3 & "[@km@]÷" & v.ToString & "[@km@/時]=#" & gg.ToString & "/60#[時間]=" & gg.ToString & "[分]"
                'part1l19左側
            Case 2
                ' Variant 2 uses the same accepted-length loop and asks for the speed, so the
                ' answer is the drawn v.
                Do
                    y = rnd.Next(5, 21) * 10
                    nuu30 = y
                    v = rnd.Next(35, 76)
                    suu30 = v
                    gg = rnd.Next(5, 50)
                    tuu30 = gg
                    p = v * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota3 = p.ToString
                    Else
                        kota3 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' Decimal tunnel length, embedded in the question.
                kota3 = (p / s1).ToString
                kota30 = "毎時" & v.ToString & "@km@"
                monst3 = "  速さが一定で全長" & y.ToString & "@m@の列車が，長さ" + kota3 + "@km@のトンネルに完全に入ってから完全に出るまでに" & gg.ToString & "分かかった。列車の速さは毎時@km@か求めなさい。"
                totyu3 = "列車の後尾から進んだ後尾までがトンネルの長さ"
                ' Length ÷ (gg/60 hours) recovers the drawn speed v.
                totyu31 = kota3 & "[@km@]÷#" & gg.ToString & "/60#[時間]=" & v.ToString & "[@km@/時]"
        End Select


        ' ③
        ku_u = d * 3
        ' Problem 4's diagram, three pitches down. The first train again starts fully inside, with
        ' its tail at x 150.
        wi = 50
        c = 0
        g.DrawLine(penBold, 50, 200 + ku_u, 600, 200 + ku_u)
        g.DrawRectangle(pen1, 150, 150 + ku_u, 350, 50)

        g.DrawRectangle(pen2, 100 + wi, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c, 194 + ku_u, 5, 5)
        ' The second train, with c = 0, sits at x 450 to 500 with its front at the exit. Between
        ' the two pictures the train travels the tunnel length minus its own length.
        c = 0
        wi = 350
        g.DrawRectangle(pen2, 100 + wi + c, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c, 194 + ku_u, 5, 5)

        ' Variant selection for problem 4, stored in slot 4.
        If RadioButton12.Checked = True Then i(4) = 0
        If RadioButton13.Checked = True Then i(4) = 1
        If RadioButton14.Checked = True Then i(4) = 2


        ' Problem 4 is timed from the tail entering to the front starting to leave. The distance
        ' travelled is tunnel − train, so the tunnel is the distance plus z metres.
        Select Case i(4)
            ' Variant 0 asks for the tunnel length and adds the train length onto the distance.
            Case 0
                ' z is the train length in metres, q the speed and jj the minutes.
                z = rnd.Next(5, 21) * 10
                nuu40 = z
                q = rnd.Next(8, 15) * 5
                suu40 = q
                jj = rnd.Next(4, 16) * 3
                tuu40 = jj
                monst4 = "  全長" & z.ToString & "@m@で毎時" & q.ToString & "@km@で走っている貨物列車が，トンネルに完全に入ったところから出始めたところまでに" & jj.ToString & "分かかった。トンネルの長さを求めなさい。"
                p = q * jj
                s1 = 60
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota4 = p.ToString
                Else
                    kota4 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                totyu4 = q.ToString & "[@km@/時]×#" & jj.ToString & "/60#[時間]=" & kota4 & "[@km@]"
                ' Adds the train length over the common denominator 1000·s1. Example: q = 40, jj =
                ' 12 gives 8 km; with z = 150, (8000 + 150)/1000 reduces by 50 to 163/20 = 8.15
                ' km.
                p = 1000 * p + z * s1
                s1 = 1000 * s1
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota40 = p.ToString
                Else
                    kota40 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                ' Step text: the tunnel is longer than the distance by one train length, followed
                ' by distance + z/1000 = tunnel length.
                totyu41 = "トンネルは貨物列車分長いので"
                totyu42 = kota4 & "[@km@]+" & (z / 1000).ToString & "[@km@]=" & kota40 & "[@km@]"
                ' The unit is added after kota40 has been used without a unit inside totyu42.
                kota40 = kota40 & "@km@"
                'Part2l19左側
            Case 1
                ' Variant 1 states the tunnel length and asks for the minutes. Inside the loop the
                ' tunnel length is built as distance + train length and tested for at most one
                ' decimal place.
                Do
                    z = rnd.Next(5, 21) * 10
                    nuu40 = z
                    q = rnd.Next(35, 76)
                    suu40 = q
                    jj = rnd.Next(5, 50)
                    tuu40 = jj
                    p = q * jj
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota4 = p.ToString
                    Else
                        kota4 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    'part2l26左側
                    p = 1000 * p + z * s1
                    ' Adds z/1000 km to the distance, and this sum is the tunnel length tested and
                    ' printed. Example: q = 45, jj = 20 gives 15 km; with z = 100 the tunnel is
                    ' 15100/1000 = 151/10 = 15.1 km, which is accepted.
                    s1 = 1000 * s1
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota4 = p.ToString
                    Else
                        kota4 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    'part2l19左側
                    u1 = p * 10
                    ' The decimal test is on the tunnel length, since that is the value stated in
                    ' the question.
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' kota4 becomes the decimal tunnel length. kota40 is the minutes answer.
                kota4 = (p / s1).ToString
                kota40 = jj.ToString & "分"
                '水色部分
                totyu4 = "列車の走行距離はトンネルより列車分短いので"
                ' Subtracts the train length again to recover the distance actually travelled.
                ' Continuing the example: 151/10 − 100/1000 = 150000/10000 = 15, so kota41 = "15".
                p = 1000 * p - s1 * z
                s1 = 1000 * s1
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota41 = p.ToString
                Else
                    kota41 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                ' Shows tunnel − train length = distance, with z written as a decimal km value.
                totyu41 = kota4 & "[@km@]-" & (z / 1000).ToString & "[@km@]=" & kota41 & "[@km@]"
                ' Distance ÷ speed gives jj/60 hours, that is, jj minutes.
                totyu42 = kota41 & "[@km@]÷" & q.ToString & "[@km@/時]=#" & jj.ToString & "/60#[時間]=" & jj.ToString & "[分]"
                ' This question is built after the loop because it embeds the accepted decimal
                ' tunnel length.
                monst4 = "  全長" & z.ToString & "@m@で毎時" & q.ToString & "@km@で走っている貨物列車が，長さ" & kota4 & "@km@のトンネルに入った。完全に入ったところから出始めたところまで何分かったか求めなさい。"
                'Part2l19左側
            Case 2
                ' Variant 2 builds the same accepted tunnel length as variant 1 and asks for the
                ' speed, so the answer is the drawn q.
                Do
                    z = rnd.Next(5, 21) * 10
                    nuu40 = z
                    q = rnd.Next(35, 76)
                    suu40 = q
                    jj = rnd.Next(5, 50)
                    tuu40 = jj
                    p = q * jj
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota4 = p.ToString
                    Else
                        kota4 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    'part2l26左側
                    p = 1000 * p + z * s1
                    s1 = 1000 * s1
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota4 = p.ToString
                    Else
                        kota4 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    'part2l19左側
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' Decimal tunnel length for the question text. The speed answer follows.
                kota4 = (p / s1).ToString
                kota40 = "毎時" & q.ToString & "@km@"
                'Part3L13右側
                totyu4 = "列車の走行距離はトンネルより列車分短いので"
                ' Subtracts the train length to get the distance, which the step lines divide by
                ' jj/60 hours to recover q.
                p = 1000 * p - s1 * z
                s1 = 1000 * s1
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota41 = p.ToString
                Else
                    kota41 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                totyu41 = kota4 & "[@km@]-" & (z / 1000).ToString & "[@km@]=" & kota41 & "[@km@]"
                totyu42 = kota41 & "[@km@]÷#" & jj.ToString & "/60#[時間]=" & q.ToString & "[@km@/時]"
                ' The question describes the tail being fully inside and the front starting to
                ' leave, matching the diagram's two train positions.
                monst4 = "  速さが一定で全長" & z.ToString & "@m@の列車が，長さ" & kota4 & "@km@のトンネルに後尾が完全に入ってから頭が出始めるまでに" & jj.ToString & "分かかった。列車の速さは毎時@km@か求めなさい。"

        End Select

        '④
        e = 655
        ' Problem 5 opens the right column: e = 655 shifts every x coordinate. Its diagram starts
        ' 40 below the column top, while its text starts at 0.
        ku_u = 40
        wi = 0
        c = 0
        ' Two trains approach from opposite ends. The white one (up train) has its front at the
        ' bridge start, x 150 + e. The gray-filled one (down train) spans x 500 to 550 + e, with
        ' its front at the bridge's far end.
        g.DrawLine(penBold, 50 + e, 200 + ku_u, 600 + e, 200 + ku_u)
        g.DrawRectangle(pen1, 150 + e, 150 + ku_u, 350, 50)

        g.DrawRectangle(pen2, 100 + wi + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)
        c = 0
        wi = 400
        ' The light gray fill drawn before the outline is what tells the down train apart from the
        ' up train in every right-column diagram.
        g.FillRectangle(Brushes.LightGray, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.DrawRectangle(pen2, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)


        ' The second pair shows the meeting moment: the white train at x 300 to 350 and the gray
        ' one at 350 to 400, fronts touching at the middle. The track and box are drawn again at
        ' the same position.
        wi = 200
        c = 0
        ' Redraws the same track line and dotted box at the same coordinates before the meeting
        ' pair is drawn.
        g.DrawLine(penBold, 50 + e, 200 + ku_u, 600 + e, 200 + ku_u)
        g.DrawRectangle(pen1, 150 + e, 150 + ku_u, 350, 50)

        g.DrawRectangle(pen2, 100 + wi + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)
        c = 0
        wi = 250
        ' The gray train here spans x 350 to 400 + e, so its front touches the white train's
        ' front.
        g.FillRectangle(Brushes.LightGray, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.DrawRectangle(pen2, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)


        ' Variant selection for problem 5, stored in slot 5.
        If RadioButton15.Checked = True Then i(5) = 0
        If RadioButton16.Checked = True Then i(5) = 1
        If RadioButton17.Checked = True Then i(5) = 2

        ' Problem 5: the two trains reach opposite ends of the bridge together and meet front to
        ' front. The bridge length is therefore the sum of the two distances travelled, and the
        ' train lengths oo and pp appear only in the text.
        Select Case i(5)
            ' Variant 0 asks for the bridge length. Speeds are multiples of 5.
            Case 0
                ' Redraws the pair until the up speed u is strictly greater than the down speed v.
                Do
                    'part1l13右側
                    u = rnd.Next(8, 15) * 5
                    suu50 = u
                    v = rnd.Next(4, 10) * 5
                    suu60 = v
                Loop While u <= v
                ' The minutes are a multiple of 3.
                gg = rnd.Next(1, 8) * 3
                tuu50 = gg
                pp = rnd.Next(5, 21) * 10
                nuu60 = pp
                oo = rnd.Next(5, 21) * 10
                nuu50 = oo
                monst5 = "  全長" & oo.ToString & "@m@で毎時" & u.ToString & "@km@で走っている上り貨物列車と全長" & pp.ToString & "@m@で毎時" & v.ToString & "@km@で走っている下り貨物列車が，同時に橋にさしかかり，その後" & gg.ToString & "分後に出会った。橋の長さを求めなさい。"

                ' Up-train distance as a reduced fraction, using the same common-divisor loop as
                ' before.
                p = u * gg
                s1 = 60
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota5 = p.ToString
                Else
                    kota5 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If

                p = v * gg
                s1 = 60

                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota6 = p.ToString
                Else
                    kota6 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If

                ' Bridge length = (u + v) × gg/60. Example: u = 50, v = 30, gg = 6 gives 5 km + 3
                ' km, and 480/60 reduces to 8, so kota50 = "8".
                p = u * gg + v * gg
                s1 = 60
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota50 = p.ToString
                Else
                    kota50 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                ' The answer string with unit, built from the reduced bridge length.
                kota60 = kota50 & "@km@"
                totyu5 = "上り下りの列車が走った距離が橋の長さ"
                ' The step lines list each train's distance separately, then their sum in totyu53.
                totyu51 = "上り：" & u.ToString & "[@km@/時]×#" & gg.ToString & "/60#[時間]=" & kota5 & "[@km@]"
                totyu52 = "下り：" & v.ToString & "[@km@/時]×#" & gg.ToString & "/60#[時間]=" & kota6 & "[@km@]"
                ' totyu53 reuses kota60, which already carries the km unit.
                totyu53 = kota5 & "[@km@]+" & kota6 & "[@km@]=" & kota60
                '赤右
            Case 1
                ' Variant 1 gives the bridge length and asks for the minutes until the trains
                ' meet. The outer loop redraws everything until (u + v) × gg/60 has at most one
                ' decimal place.
                Do
                    Do
                        ' The inner loop enforces u > v before the decimal test runs.
                        u = rnd.Next(40, 76)
                        suu50 = u
                        v = rnd.Next(20, 51)
                        suu60 = v
                    Loop While u <= v
                    ' The minutes here are any integer in the range.
                    gg = rnd.Next(1, 29)
                    tuu50 = gg
                    pp = rnd.Next(5, 21) * 10
                    nuu60 = pp
                    oo = rnd.Next(5, 21) * 10
                    nuu50 = oo
                    p = u * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota5 = p.ToString
                    Else
                        kota5 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    p = v * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota6 = p.ToString
                    Else
                        kota6 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    ' The bridge length is stored in kota51 as a reduced fraction; this is the
                    ' value tested for one decimal place.
                    p = u * gg + v * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota51 = p.ToString
                    Else
                        kota51 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    ' Decimal test on the bridge length, as in problem 1.
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' After the loop, p/s1 is the bridge length, not the up-train distance, so kota5
                ' is reused to hold the decimal bridge length embedded in the question.
                kota5 = (p / s1).ToString
                kota60 = gg.ToString & "分"
                monst5 = "  全長" & oo.ToString & "@m@で毎時" & u.ToString & "@km@で走っている上り列車と全長" & pp.ToString & "@m@で毎時" & v.ToString & "@km@で走っている下り列車が，長さ" + kota5 + "@km@の橋に同時に差し掛かった。橋に差し掛かってから出会うまでの時間は何分か求めなさい。"
                totyu5 = "上り下りの列車の走行距離が橋の長さ"
                ' The step shows bridge ÷ (u + v): the closing speed is the sum because the trains
                ' move toward each other.
                totyu51 = kota5 & "[@km@]÷(" & u.ToString & "+" & v.ToString & ")[@km@/時]="
                totyu52 = kota51 & "[@km@]÷" & (u + v).ToString & "[@km@/時]=#" & gg.ToString & "/60#[時間]=" & gg.ToString & "[分]"
                ' This variant needs only two calculation lines, so totyu53 stays empty.
                totyu53 = ""
            Case 2
                ' Variant 2 builds the same accepted bridge as variant 1 and asks for the
                ' down-train speed, so the answer is v. Here kota5 and kota6 keep the individual
                ' distances.
                Do
                    Do
                        u = rnd.Next(40, 76)
                        suu50 = u
                        v = rnd.Next(20, 51)
                        suu60 = v
                    Loop While u <= v
                    gg = rnd.Next(1, 29)
                    tuu50 = gg
                    pp = rnd.Next(5, 21) * 10
                    nuu60 = pp
                    oo = rnd.Next(5, 21) * 10
                    nuu50 = oo
                    p = u * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota5 = p.ToString
                    Else
                        kota5 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    p = v * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota6 = p.ToString
                    Else
                        kota6 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    ' This total fraction is the bridge length that the decimal test checks.
                    p = u * gg + v * gg
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota51 = p.ToString
                    Else
                        kota51 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' This variant never reassigns kota5 or kota6, so they still hold the up and down
                ' distances as fractions for the steps below.
                kota60 = "毎時" & v.ToString & "@km@"
                ' Once v1 = 1, u1 is ten times the bridge length, so u1 / v1 / 10 prints it as a
                ' decimal. Example: u = 50, v = 30, gg = 3 gives 4 km, u1 = 40, and 4 is printed.
                monst5 = "  全長" & oo.ToString & "@m@で毎時" & u.ToString & "@km@で走っている上り列車と全長" & pp.ToString & "@m@の下り列車が，長さ" & (u1 / v1 / 10).ToString & "@km@の橋に同時に差しかかり出会うまでに" & gg.ToString & "分かかった。下り列車の速さは時速何@km@か求めなさい。"
                totyu5 = "上り下りの列車の走行距離が橋の長さ"
                ' Bridge − up-train distance, written with the unreduced speed and time.
                totyu51 = (u1 / v1 / 10).ToString & "[@km@]-" & u.ToString & "[@km@/時]×#" & gg.ToString & "/60#[時間]="
                ' Evaluated form: total − up distance = down distance, using the kota51, kota5 and
                ' kota6 fractions computed in the loop.
                totyu52 = "   " & kota51 & "[@km@]-" & kota5 & "[@km@]=" & kota6 & "[@km@]"
                ' Down distance ÷ (gg/60 hours) recovers the drawn speed v.
                totyu53 = kota6 & "[@km@]÷#" & gg.ToString & "/60#[時間]=" & v.ToString & "[@km@/時]"
        End Select

        '⑦
        f = (d * 3) / 10
        ' Problem 6 is placed below problem 5 at d plus f, where f = 3d/10 (129 when d is 430, 144
        ' when it is 480). The text of problem 6 uses the same offset.
        e = 655
        ' The extra 40 keeps this diagram at the same distance below its own text as problem 5's
        ' diagram.
        ku_u = 40 + f + d
        wi = 0
        c = 0
        g.DrawLine(penBold, 50 + e, 200 + ku_u, 600 + e, 200 + ku_u)
        g.DrawRectangle(pen1, 150 + e, 150 + ku_u, 350, 50)

        g.DrawRectangle(pen2, 100 + wi + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)
        c = 0
        wi = 400
        ' The first pair is the same as in problem 5: the white front at the bridge start and the
        ' gray front at the far end.
        g.FillRectangle(Brushes.LightGray, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.DrawRectangle(pen2, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)
        ' The second pair shows the end moment: white at x 350 to 400 and gray at 300 to 350, so
        ' the two tails meet at x 350. The trains have passed each other completely.
        wi = 250
        c = 0
        g.DrawLine(penBold, 50 + e, 200 + ku_u, 600 + e, 200 + ku_u)
        g.DrawRectangle(pen1, 150 + e, 150 + ku_u, 350, 50)

        g.DrawRectangle(pen2, 100 + wi + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)
        c = 0
        ' The gray down train has moved past the white one; its tail sits at x 350 + e.
        wi = 200
        g.FillRectangle(Brushes.LightGray, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.DrawRectangle(pen2, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)


        ' Variant selection for problem 6, stored in slot 6.
        If RadioButton18.Checked = True Then i(6) = 0
        If RadioButton19.Checked = True Then i(6) = 1
        If RadioButton20.Checked = True Then i(6) = 2

        Select Case i(6)
            ' Problem 6 is timed until the tails pass. The combined distance equals the bridge
            ' plus both train lengths, so bridge = (s + t) × al/60 − (ac + ad)/1000.
            Case 0
                ' Up speed s must exceed down speed t. Both are multiples of 5.
                Do
                    'part1l13右側
                    s = rnd.Next(8, 15) * 5
                    suu70 = s
                    t = rnd.Next(4, 10) * 5
                    suu80 = t
                Loop While s <= t
                'l13右側
                al = rnd.Next(1, 8) * 3
                ' al is the minutes (a multiple of 3). ac and ad are the up and down train lengths
                ' in metres.
                tuu70 = al
                ac = rnd.Next(5, 21) * 10
                nuu70 = ac
                ad = rnd.Next(5, 21) * 10
                nuu80 = ad

                ' The question text is fixed by the drawn values before any answer is computed.
                monst6 = "  全長" & ac.ToString & "@m@で毎時" & s.ToString & "@km@で走っている上り貨物列車と全長" & ad.ToString & "@m@で毎時" & t.ToString & "@km@で走っている下り貨物列車が，同時に橋にさしかかり，その後" & al.ToString & "分後に後尾がすれ違った。橋の長さを求めなさい。"

                p = s * al
                s1 = 60
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota7 = p.ToString
                Else
                    kota7 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If

                p = t * al
                s1 = 60
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota8 = p.ToString
                Else
                    kota8 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If

                ' Puts both terms over 6000: km over 60 becomes ×100/6000, and metres over 1000
                ' becomes ×6/6000. Example: s = 40, t = 20, al = 3, ac = ad = 100 gives 18000 −
                ' 1200 = 16800, which reduces by 1200 to 14/5 = 2.8 km.
                p = 100 * (s + t) * al - 6 * (ac + ad)
                ' The loop below therefore tries up to 6000 candidate divisors.
                s1 = 6000
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota70 = p.ToString
                Else
                    kota70 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                ' kota70 is the reduced bridge length, and kota80 adds the unit for the answer
                ' row.
                kota80 = kota70 & "@km@"
                totyu7 = "上り：" & s.ToString & "[@km@/時]×#" & al.ToString & "/60#[時間]=" & kota7 & "[@km@]"
                totyu71 = "下り：" & t.ToString & "[@km@/時]×#" & al.ToString & "/60#[時間]=" & kota8 & "[@km@]"
                totyu72 = "2列車の走行距離-2列車長さ=橋の長さより"
                ' The final step shows both distances minus both train lengths written as decimal
                ' km values.
                totyu73 = "(" & kota7 & "+" & kota8 & "-" & (ac / 1000).ToString & "-" & (ad / 1000).ToString & ")[@km@]=" & kota70 & "[@km@]"
            Case 1
                ' Variant 1 gives the bridge length and asks for the minutes. The outer loop
                ' redraws until the bridge length over 6000 reduces to at most one decimal place.
                Do
                    Do
                        s = rnd.Next(35, 76)
                        suu70 = s
                        t = rnd.Next(20, 51)
                        suu80 = t
                    Loop While s <= t
                    'l13右側
                    al = rnd.Next(1, 25)
                    ' The minutes here are any integer in the range.
                    tuu70 = al
                    ac = rnd.Next(5, 21) * 10
                    nuu70 = ac
                    ad = rnd.Next(5, 21) * 10
                    nuu80 = ad

                    p = s * al
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota7 = p.ToString
                    Else
                        kota7 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    p = t * al
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota8 = p.ToString
                    Else
                        kota8 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    ' Same 6000-denominator bridge formula as variant 0. Its result overwrites
                    ' kota7, which held the up distance a moment earlier.
                    p = 100 * (s + t) * al - 6 * (ac + ad)
                    s1 = 6000
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota7 = p.ToString
                    Else
                        kota7 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    ' The decimal test is on the bridge length, because that length is printed in
                    ' the question.
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' kota7 ends as the decimal bridge length. kota80 is the minutes answer.
                kota7 = (p / s1).ToString
                kota80 = al.ToString & "分"

                monst6 = "  全長" & ac.ToString & "@m@で毎時" & s.ToString & "@km@で走っている上り列車と全長" & ad.ToString & "@m@で毎時" & t.ToString & "@km@で走っている下り列車が同時に長さ" + kota7 + "@km@の橋にさしかかった。橋にさしかかってから後尾がすれ違うまでの時間は何分か求めなさい。"
                totyu7 = "2列車の走行距離=2列車長さ+橋の長さより"
                ' Combined distance (s + t) × al/60 as a reduced fraction, which equals the bridge
                ' plus both train lengths.
                p = s * al + t * al
                s1 = 60
                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota8 = p.ToString
                Else
                    kota8 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If

                ' The step adds both train lengths to the stated bridge to get kota8, the combined
                ' distance.
                totyu71 = "(" & kota7 & "+" & (ac / 1000).ToString & "+" & (ad / 1000).ToString & ")[@km@]=" & kota8 & "[@km@]"
                totyu72 = kota8 & "[@km@]÷(" & s.ToString & "+" & t.ToString & ")[@km@/時]="
                totyu73 = kota8 & "[@km@]÷" & (s + t).ToString & "[@km@/時]=#" & al.ToString & "/60#[時間]=" & al.ToString & "[分]"
            ' Variant 2 builds the same accepted bridge and asks for the down speed t. Here kota7
            ' and kota8 keep the individual distances and kota71 holds the bridge fraction.
            Case 2
                Do
                    Do
                        s = rnd.Next(35, 76)
                        suu70 = s
                        t = rnd.Next(20, 51)
                        suu80 = t
                    Loop While s <= t
                    'l13右側
                    al = rnd.Next(1, 25)
                    tuu70 = al
                    ac = rnd.Next(5, 21) * 10
                    nuu70 = ac
                    ad = rnd.Next(5, 21) * 10
                    nuu80 = ad

                    p = s * al
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota7 = p.ToString
                    Else
                        kota7 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    p = t * al
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota8 = p.ToString
                    Else
                        kota8 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    ' The bridge length goes into kota71 in this variant, so kota7 and kota8 are
                    ' not overwritten.
                    p = 100 * (s + t) * al - 6 * (ac + ad)
                    s1 = 6000
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota71 = p.ToString
                    Else
                        kota71 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If
                    ' Decimal test on the bridge length.
                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1

                ' The answer is the drawn down speed.
                kota80 = "毎時" & t.ToString & "@km@"
                ' As in problem 5, u1 / v1 / 10 prints the bridge length once v1 has reduced to 1.
                monst6 = "  全長" & ac.ToString & "@m@で毎時" & s.ToString & "@km@で走っている上り列車と全長" & ad.ToString & "@m@の下り列車が同時に長さ" & (u1 / v1 / 10).ToString & "@km@の橋にさしかかった。橋にさしかかり後尾どうしがすれ違うまで" & al.ToString & "分かかった。下り列車の速さは毎時何@km@か求めなさい。"
                totyu7 = "2列車の走行距離=2列車長さ+橋の長さより"
                ' First step line: bridge + both lengths − up distance, written with the unreduced
                ' speed and time.
                totyu71 = "(" & (u1 / v1 / 10).ToString & "+" & (ac / 1000).ToString & "+" & (ad / 1000).ToString & ")[@km@]-" & s.ToString & "[@km@/時]×#" & al.ToString & "/60#[時間]="
                ' Evaluated form: bridge fraction plus both lengths minus the up distance leaves
                ' the down distance kota8.
                totyu72 = "    (" & kota71 & "+" & ((ac + ad) / 1000).ToString & "-" & kota7 & ")[@km@]=" & kota8 & "[@km@]"
                ' Down distance ÷ (al/60 hours) = t.
                totyu73 = kota8 & "[@km@]÷#" & al.ToString & "/60#[時間]=" & t.ToString & "[@km@/時]"
        End Select

        ' Recomputes the same f as above. Problem 7 sits a further d + 110 below problem 6.
        f = (d * 3) / 10
        e = 655
        ' The diagram is 40 below problem 7's text origin, which uses b + 2d + f + 110 below.
        ku_u = 40 + f + (d * 2) + 110
        wi = 0
        c = 0
        g.DrawLine(penBold, 50 + e, 200 + ku_u, 600 + e, 200 + ku_u)
        g.DrawRectangle(pen1, 150 + e, 150 + ku_u, 350, 50)

        g.DrawRectangle(pen2, 100 + wi + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)
        c = 0
        ' The gray down train spans x 450 to 500 + e, so its tail is at the bridge's far end and
        ' the train is fully on the bridge, while the white front is at the bridge start.
        wi = 350
        g.FillRectangle(Brushes.LightGray, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.DrawRectangle(pen2, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)
        ' The second pair shows the meeting moment, with fronts touching at x 350 + e, as in
        ' problem 5.
        wi = 200
        c = 0
        g.DrawLine(penBold, 50 + e, 200 + ku_u, 600 + e, 200 + ku_u)
        g.DrawRectangle(pen1, 150 + e, 150 + ku_u, 350, 50)

        g.DrawRectangle(pen2, 100 + wi + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)
        c = 0
        ' The gray train here spans x 350 to 400 + e, with its front against the white train's
        ' front.
        wi = 250
        g.FillRectangle(Brushes.LightGray, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.DrawRectangle(pen2, 100 + wi + c + e, 180 + ku_u, 50, 15)
        g.FillEllipse(Brushes.Black, 105 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + wi + c + e, 194 + ku_u, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + wi + c + e, 194 + ku_u, 5, 5)

        ' Variant selection for problem 7, stored in slot 7.
        If RadioButton21.Checked = True Then i(7) = 0
        If RadioButton22.Checked = True Then i(7) = 1
        If RadioButton23.Checked = True Then i(7) = 2

        Select Case i(7)
            ' Problem 7: the down train is already fully on the bridge when the up train arrives.
            ' The gap between their fronts is the bridge minus af metres, so bridge = (u + v) ×
            ' am/60 + af/1000.
            Case 0
                ' Redraws the speeds until u is strictly greater than v.
                Do
                    u = rnd.Next(8, 15) * 5
                    suu90 = u
                    v = rnd.Next(4, 10) * 5
                    suua0 = v
                Loop While u <= v

                ' am is the minutes (a multiple of 3). ae and af are the up and down train lengths
                ' in metres.
                am = rnd.Next(1, 8) * 3
                tuu90 = am
                ae = rnd.Next(5, 21) * 10
                nuu90 = ae
                af = rnd.Next(5, 21) * 10
                nuua0 = af

                ' The question text is built from the drawn values before the answer arithmetic.
                monst7 = "  全長" & ae.ToString & "@m@で毎時" & u.ToString & "@km@で走っている上り貨物列車が橋に差し掛かったときに，全長" & af.ToString & "@m@で毎時" & v.ToString & "@km@で走っている下り貨物列車が橋に完全に入った。その後" & am.ToString & "分後に出会った。橋の長さを求めなさい。"

                p = u * am
                s1 = 60

                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota9 = p.ToString
                Else
                    kota9 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If

                p = v * am
                s1 = 60

                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kotaa = p.ToString
                Else
                    kotaa = "#" & p.ToString & "/" & s1.ToString & "#"
                End If

                ' Over the common denominator 6000. Example: u = 50, v = 30, am = 3, af = 100
                ' gives 24000 + 600 = 24600, which reduces by 600 to 41/10 = 4.1 km.
                p = 100 * (u + v) * am + 6 * (af)
                s1 = 6000

                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kotab = p.ToString
                Else
                    kotab = "#" & p.ToString & "/" & s1.ToString & "#"
                End If
                ' kotab holds the reduced bridge length, and kota90 adds the unit for the answer
                ' row.
                kota90 = kotab & "@km@"
                totyu8 = "上り：" & u.ToString & "[@km@/時]×#" & am.ToString & "/60#[時間]=" & kota9 & "[@km@]"
                totyu81 = "下り：" & v.ToString & "[@km@/時]×#" & am.ToString & "/60#[時間]=" & kotaa & "[@km@]"
                totyu82 = "2列車の走行距離+下り列車長さ=橋の長さより"
                ' The final step adds both distances and the down-train length, written as a
                ' decimal km value.
                totyu83 = "(" & kota9 & "+" & kotaa & "+" & (af / 1000).ToString & ")[@km@]=" & kotab & "[@km@]"
            ' Variant 1 gives the bridge length and asks for the minutes until the fronts meet.
            Case 1
                ' The outer loop redraws until the bridge length has at most one decimal place.
                ' The inner loop keeps u above v.
                Do
                    Do
                        u = rnd.Next(35, 76)
                        suu90 = u
                        v = rnd.Next(20, 51)
                        suua0 = v
                    Loop While u <= v

                    ' The minutes here are any integer in the range.
                    am = rnd.Next(1, 26)
                    tuu90 = am
                    ae = rnd.Next(5, 21) * 10
                    nuu90 = ae
                    af = rnd.Next(5, 21) * 10
                    nuua0 = af

                    p = u * am
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota9 = p.ToString
                    Else
                        kota9 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    p = v * am
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kotaa = p.ToString
                    Else
                        kotaa = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    p = 100 * (u + v) * am + 6 * (af)
                    s1 = 6000
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kotab = p.ToString
                    Else
                        kotab = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' kotab becomes the decimal bridge length embedded in the question. kota90 is the
                ' minutes answer.
                kotab = (p / s1).ToString
                kota90 = am.ToString & "分"
                ' The question is built after the loop because it embeds the accepted bridge
                ' length.
                monst7 = "  全長" & ae.ToString & "@m@で毎時" & u.ToString & "@km@の上り列車が長さ" + kotab + "@km@の橋に差し掛かった時，全長" & af.ToString & "@m@で毎時" & v.ToString & "@km@の下り列車が完全に橋に入った。その後列車が出会うまでに何分かかったか求めなさい。"
                totyu8 = "2列車の走行距離+下り列車長さ=橋の長さより"
                ' Together with the next line, this subtracts the down-train length to recover the
                ' combined distance, which goes into kota9. kota9 held the up distance until now.
                p = 1000 * p - af * s1
                s1 = 1000 * s1

                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota9 = p.ToString
                Else
                    kota9 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If


                ' Shows bridge − af/1000 = combined distance.
                totyu81 = kotab & "[@km@]-" & (af / 1000).ToString & "[@km@]=" & kota9 & "[@km@]"
                totyu82 = kota9 & "[@km@]÷(" & u.ToString & "+" & v.ToString & ")[@km@/時]="
                ' Combined distance ÷ (u + v) = am/60 hours, that is, am minutes.
                totyu83 = kota9 & "[@km@]÷" & (u + v).ToString & "[@km@/時]=#" & am.ToString & "/60#[時間]=" & am.ToString & "[分]"


            ' Variant 2 builds the same accepted bridge and asks for the down speed v. kota9 and
            ' kotaa keep the individual up and down distances.
            Case 2
                Do
                    Do
                        u = rnd.Next(35, 76)
                        suu90 = u
                        v = rnd.Next(20, 51)
                        suua0 = v
                    Loop While u <= v

                    am = rnd.Next(1, 26)
                    tuu90 = am
                    ae = rnd.Next(5, 21) * 10
                    nuu90 = ae
                    af = rnd.Next(5, 21) * 10
                    nuua0 = af

                    p = u * am
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kota9 = p.ToString
                    Else
                        kota9 = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    p = v * am
                    s1 = 60
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kotaa = p.ToString
                    Else
                        kotaa = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    p = 100 * (u + v) * am + 6 * (af)
                    s1 = 6000
                    For yakusuu = 1 To s1
                        If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    p = p / ar
                    s1 = s1 / ar
                    If s1 = 1 Then
                        kotab = p.ToString
                    Else
                        kotab = "#" & p.ToString & "/" & s1.ToString & "#"
                    End If

                    u1 = p * 10
                    v1 = s1
                    For yakusuu = 1 To v1
                        If u1 Mod yakusuu = 0 And v1 Mod yakusuu = 0 Then
                            ar = yakusuu
                        End If
                    Next
                    u1 = u1 / ar
                    v1 = v1 / ar
                Loop While v1 <> 1
                ' Decimal bridge length, kept in kotab.
                kotab = (p / s1).ToString
                kota90 = "毎時" & v.ToString & "@km@"
                ' The question text prints the bridge as u1 / v1 / 10 instead of kotab; both come
                ' from the same accepted value.
                monst7 = "  全長" & ae.ToString & "@m@で毎時" & u.ToString & "@km@の上り列車が長さ" + (u1 / v1 / 10).ToString & "@km@の橋に差し掛かった時，全長" & af.ToString & "@m@の下り列車が完全に橋に入った。その後列車が出会うまでに" & am.ToString & "分かかった。下り列車の速さは毎時何@km@か求めなさい。"
                totyu8 = "2列車の走行距離+下り列車長さ=橋の長さより"
                ' Bridge minus the down-train length gives the combined distance, stored in kota81
                ' so that kota9 still holds the up distance.
                p = 1000 * p - af * s1
                s1 = 1000 * s1

                For yakusuu = 1 To s1
                    If p Mod yakusuu = 0 And s1 Mod yakusuu = 0 Then
                        ar = yakusuu
                    End If
                Next
                p = p / ar
                s1 = s1 / ar
                If s1 = 1 Then
                    kota81 = p.ToString
                Else
                    kota81 = "#" & p.ToString & "/" & s1.ToString & "#"
                End If

                ' First step line: bridge − down length − up distance, written with the unreduced
                ' speed and time.
                totyu81 = (u1 / v1 / 10).ToString & "[@km@]-" & (af / 1000).ToString & "[@km@]-" & u.ToString & "[@km@/時]×#" & am.ToString & "/60#[時間]="
                ' Evaluated form: combined distance − up distance = down distance kotaa.
                totyu82 = "   " & kota81 & "[@km@]-" & kota9 & "[@km@]=" & kotaa & "[@km@]"
                totyu83 = kotaa & "[@km@]÷#" & am.ToString & "/60#[時間]=" & v.ToString & "[@km@/時]"
        End Select


        'part1l13右側
        Gyou2(a - 30, b, "1.", 5, Brushes.Black, "m")
        ' The problem number and its text share the same origin. The text is passed with a
        ' different numeric argument (22 instead of 5). Left-column problems sit at b + k·d.
        Gyou2(a - 30, b, monst1, 22, Brushes.Black, "m")
        Gyou2(a - 30, b + d, "2.", 5, Brushes.Black, "m")
        Gyou2(a - 30, b + d, monst2, 22, Brushes.Black, "m")
        Gyou2(a - 30, b + d * 2, "3.", 5, Brushes.Black, "m")
        Gyou2(a - 30, b + d * 2, monst3, 22, Brushes.Black, "m")
        Gyou2(a - 30, b + d * 3, "4.", 5, Brushes.Black, "m")
        Gyou2(a - 30, b + d * 3, monst4, 22, Brushes.Black, "m")
        'l13右側
        Gyou2(a - 30 + e, b, "5.", 5, Brushes.Black, "m")
        ' The right column is offset by e. Problem 5's text is at the column top, and its diagram
        ' is 40 below.
        Gyou2(a - 30 + e, b, monst5, 22, Brushes.Black, "m")
        ' The offset d + f matches problem 6's diagram position minus the same 40.
        Gyou2(a - 30 + e, b + d + f, "6.", 5, Brushes.Black, "m")
        Gyou2(a - 30 + e, b + d + f, monst6, 22, Brushes.Black, "m")
        ' The offset 2d + f + 110 matches the ku_u used for problem 7's diagram, minus 40.
        Gyou2(a - 30 + e, b + d * 2 + f + 110, "7.", 5, Brushes.Black, "m")
        Gyou2(a - 30 + e, b + d * 2 + f + 110, monst7, 22, Brushes.Black, "m")

        ' The answer row and its separators appear only with RadioButton1, the same option that
        ' chose the tighter pitch of 430.
        If RadioButton1.Checked = True Then
            ' Concatenates the seven answer strings in problem order. Each one already carries its
            ' unit (km, minutes or a per-hour speed).
            Gyou2(0, 1850, "1." & kota10 & "  2. " & kota20 & "  3. " & kota30 & "  4. " & kota40 & "  5. " & kota60 & "  6. " & kota80 & "  7. " & kota90, 50, Brushes.Black, "m")
            ' A horizontal rule at y 1810 separates the answers from the problems. The vertical
            ' column divider is shortened to 1800 so it stops above it.
            g.DrawLine(pen1b, 0, 1810, 1310, 1810)
            g.DrawLine(pen1b, 655, 0, 655, 1800)
        Else
            ' Without answers, the column divider at x 655 runs down the whole sheet.
            g.DrawLine(pen1b, 655, 0, 655, 2000)
        End If

        ' The finished drawing is shown in PictureBox1, and memoryImage is assigned from
        ' img.Clone().
        PictureBox1.Image = img
        memoryImage = img.Clone()
        ' Releases the pens and the font created at the start of this method.
        pen1.Dispose() : penBold.Dispose() : pen2.Dispose() : font3.Dispose()
    End Sub

End Class
