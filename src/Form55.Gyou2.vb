Partial Public Class Form55

    ''' <summary>
    ''' Draws st from (xx, yy) on the class's Graphics g with brush nuri. mojist = "m" selects the
    ''' m-prefixed font trio and any other value the g-prefixed trio; lowercase letters outside
    ''' fractions use fntcc either way. All position state lives in locals, so each call lays out a
    ''' fresh block and returns nothing.
    ''' </summary>
    Public Sub Gyou2(xx As Integer, yy As Integer, st As String, su As Integer, nuri As SolidBrush, mojist As String)
        ' lasx is the x offset from xx for the next glyph, and ki is a character count in which
        ' wide characters weigh 2; both restart at each wrap. hako is the pen position while a
        ' fraction is drawn, and dotwait is the centring shift given to the narrower fraction
        ' part.
        Dim lasx As Integer, lasx2 As Integer, lasx3 As Integer, ki As Integer, hako As Integer, gyoukan As Integer, dotwait As Integer, syakiasi As Integer, totelasx As Integer, syakiasi2 As Integer, kuusyakugt As Integer, i As Integer, famechang As Integer
        Dim ans1 As String, ans2 As String, Firstpart As String, Secondpart As String, teigiji As String, kuusyaku As String
        ' Scratch image for stretched glyphs. A glyph drawn into this 50×100 bitmap is painted
        ' into a 50×200 or 50×180 rectangle, so it comes out 2 or 1.8 times taller.
        Dim bit As Bitmap = New Bitmap(50, 100)
        Dim grap As Graphics = Graphics.FromImage(bit)
        Dim flagwait As Boolean, rootwait As Boolean, onaji As Boolean, totestart As Boolean, rootwait2 As Boolean, kuusyakuflag As Boolean
        Dim syakigtp2 As Integer, syakigt As Integer, syakigt2 As Integer

        ' One-pixel pen in the text brush, used for root overlines, fraction bars and the arc over
        ' ¢ groups. nuri itself is left undisposed.
        Dim pen1 As Pen = New Pen(nuri, 1)

        Dim nowfnt As Font, nowfntt As Font, nowfnti As Font
        ' mojist decides which fonts feed nowfnt (main text), nowfntt (small digits for powers and
        ' © groups) and nowfnti ($ groups).
        If mojist = "m" Then
            nowfnt = mfnt
            nowfntt = mfntt
            nowfnti = mfnti
        Else
            nowfnt = gfnt
            nowfntt = gfntt
            nowfnti = gfnti
        End If

        ' An empty string draws nothing; the pen, scratch graphics and bitmap are released before
        ' returning.
        If st = "" Then pen1.Dispose() : grap.Dispose() : bit.Dispose() : Exit Sub
        ' Every marker state starts cleared on each call, so a Ŧ, Þ or open root from an earlier
        ' call has no effect here.
        flagwait = False : rootwait = False : onaji = False : rootwait2 = False : kuusyakuflag = False : totestart = False
        ' Shifting the baseline down 12 px means items drawn at yy - 12 (numerators, raised
        ' powers, ¶ overlines) land exactly at the caller's yy. gyoukan is the line pitch added at
        ' each wrap.
        gyoukan = 40 : yy = 12 + yy
        lasx = 0 : ki = 0
        ' The bound is fixed at the original length, while st loses one leading character per pass
        ' at the loop end. Branches that swallow a whole group pad st with spaces so that Remove
        ' still has a character to drop. Some of that padding is later drawn as ordinary spaces
        ' and counts toward the wrap limits.
        For i = 1 To st.Length
            ' Ŧ toggles totestart. While it is on, lowercase letters inside a fraction that has a
            ' bar are set in nowfnt with a 14 px advance instead of fntcc.
            If Strings.Left(st, 1) = "Ŧ" Then
                If totestart = False Then
                    totestart = True
                Else
                    totestart = False
                End If

            ElseIf Strings.Left(st, 1) = "Þ" Then
                ' Þ turns flagwait on and Ý turns it off; ß or á in a denominator also turn it on,
                ' and it stays on past the fraction. While it is on, ordinary denominator
                ' characters drop 4 px, to 23 + yy - 8 instead of 23 + yy - 12.
                flagwait = True
            ElseIf Strings.Left(st, 1) = "Ý" Then
                flagwait = False
            ElseIf Strings.Left(st, 1) >= "a" And Strings.Left(st, i) < "{" Then
                g.DrawString(Strings.Left(st, 1), fntcc, nuri, CSng(xx + lasx), CSng(yy - 6 + 2))
                If Strings.Left(st, 1) = "m" Or Strings.Left(st, 1) = "w" Then
                    lasx = lasx + 22
                Else
                    lasx = lasx + 15
                End If

                ki = ki + 1
            ElseIf Strings.Left(st, 1) = "$" Then
                ' Group form $text$. The opening $ is dropped and 3 spaces appended, famechang
                ' finds the closing $, and the text before it becomes ans1. st is then cut to
                ' start at the closing $ (dropped at the loop end) and padded with ans1.Length + 2
                ' spaces. Example: "$ab$c" becomes "$c" plus 7 spaces. Without a closing $,
                ' famechang is -1 and Strings.Left throws ArgumentException.
                st = st.Remove(0, 1) + "   "
                famechang = st.IndexOf("$")
                ans1 = Strings.Left(st, famechang)
                ans2 = ""
                For kimu2 = 1 To ans1.Length + 2
                    ans2 = ans2 + " "
                Next
                st = st.Remove(0, famechang) + ans2
                ' The $ text is drawn as one string in nowfnti, but the advance is a flat 32 px
                ' per character, e.g. 64 px for ab.
                g.DrawString(ans1, nowfnti, nuri, CSng(xx + lasx + 3), CSng(yy))
                lasx = lasx + ans1.Length * 32
                ki = ki + ans1.Length
            ElseIf Strings.Left(st, 1) = "©" Then
                ' © groups are cut out exactly like $ groups and drawn in the small font at 9 px
                ' per character.
                st = st.Remove(0, 1) + "   "
                famechang = st.IndexOf("©")
                ans1 = Strings.Left(st, famechang)
                ans2 = ""
                For kimu2 = 1 To ans1.Length + 2
                    ans2 = ans2 + " "
                Next
                st = st.Remove(0, famechang) + ans2
                g.DrawString(ans1, nowfntt, nuri, CSng(xx + lasx + 3), CSng(yy))
                lasx = lasx + ans1.Length * 9
                ki = ki + ans1.Length
            ElseIf Strings.Left(st, 1) = "Ò" Then
                ' Ò and Ó give a small 2 or 3 raised 12 px above the row, while ~ and ¡ below give
                ' a small 3 or 4 on the row; each advances 12 and adds 1 to ki.
                g.DrawString("2", nowfntt, nuri, CSng(xx + lasx + 3), CSng(yy - 12))
                lasx = lasx + 12 : ki = ki + 1

            ElseIf Strings.Left(st, 1) = "Ó" Then
                g.DrawString("3", nowfntt, nuri, CSng(xx + lasx + 3), CSng(yy - 12))
                lasx = lasx + 12 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "~" Then
                g.DrawString("3", nowfntt, nuri, CSng(xx + lasx + 3), CSng(yy))
                lasx = lasx + 12 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "¡" Then
                g.DrawString("4", nowfntt, nuri, CSng(xx + lasx + 3), CSng(yy))
                lasx = lasx + 12 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "Í" Then
                ' Tall bracket. The top 35 rows of the scratch bitmap are whitened, covering any
                ' earlier bracket there, and the ( is drawn 7 px left of the bitmap edge. The
                ' bitmap is then painted stretched to 200 px high, starting 12 px above the row.
                grap.FillRectangle(Brushes.White, 0, 0, 50, 35)
                grap.DrawString("(", nowfnt, nuri, -7, 0)
                g.DrawImage(bit, xx + lasx + 5, yy - 12, 50, 200) : lasx = lasx + 11 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "Ì" Then
                grap.FillRectangle(Brushes.White, 0, 0, 50, 35)
                grap.DrawString(")", nowfnt, nuri, -4, 0)
                ' The closing bracket is drawn 4 px left of the edge and placed 2 px further left
                ' than the opening one; its advance works out to 14 - 5 + 3 = 12 px against 11 for
                ' the opening.
                g.DrawImage(bit, xx + lasx + 3, yy - 12, 50, 200) : lasx = lasx + 14 - 5 + 3 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "Ú" Then
                ' Ú and Ù repeat the bracket steps with { and }.
                grap.FillRectangle(Brushes.White, 0, 0, 50, 35)
                grap.DrawString("{", nowfnt, nuri, -7, 0)
                g.DrawImage(bit, xx + lasx + 5, yy - 12, 50, 200) : lasx = lasx + 11 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "Ù" Then
                grap.FillRectangle(Brushes.White, 0, 0, 50, 35)
                grap.DrawString("}", nowfnt, nuri, -4, 0)
                g.DrawImage(bit, xx + lasx + 3, yy - 12, 50, 200) : lasx = lasx + 14 - 5 + 3 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "&" Then
                ' Root group &text&: it is cut out like a $ group, then a √ is drawn and the
                ' radicand is set after it one character at a time.
                st = st.Remove(0, 1) + "   "
                famechang = st.IndexOf("&")
                ans1 = Strings.Left(st, famechang)
                ans2 = ""
                For kimu2 = 1 To ans1.Length + 2
                    ans2 = ans2 + " "
                Next
                st = st.Remove(0, famechang) + ans2
                g.DrawString("√", nowfnt, nuri, CSng(xx + lasx + 3), CSng(yy))
                ' The sign takes 22 px, and syakiasi2 keeps where the radicand starts so the
                ' overline can begin there.
                lasx = lasx + 22
                syakiasi2 = lasx

                ' The bound is read once from the radicand's length, and ans1 loses its first
                ' character at the end of each pass, so Strings.Left(ans1, 1) always looks at the
                ' current character.
                For j = 1 To ans1.Length
                    If Strings.Left(ans1, 1) >= "a" And Strings.Left(ans1, i) < "{" Then
                        g.DrawString(Strings.Left(ans1, 1), fntcc, nuri, CSng(xx + lasx), CSng(yy - 6 + 2))
                        If Strings.Left(ans1, 1) = "m" Or Strings.Left(ans1, 1) = "w" Then

                            lasx = lasx + 22
                        Else
                            lasx = lasx + 15
                        End If
                        ki = ki + 1
                    ElseIf Strings.Left(ans1, 1) = "^" Then
                        g.DrawString("2", nowfntt, nuri, CSng(xx + lasx + 4), CSng(yy))
                        lasx = lasx + 12 : ki = ki + 1
                    ElseIf Strings.Left(ans1, 1) = "~" Then
                        g.DrawString("3", nowfntt, nuri, CSng(xx + lasx + 4), CSng(yy))
                        lasx = lasx + 12 : ki = ki + 1
                    ElseIf Strings.Left(ans1, 1) = "¡" Then
                        g.DrawString("4", nowfntt, nuri, CSng(xx + lasx + 4), CSng(yy))
                        lasx = lasx + 10 : ki = ki + 1

                    Else
                        ' Any other radicand character is drawn in nowfnt; those passing the test
                        ' below advance 14, the rest 28, and each adds 1 to ki.
                        g.DrawString(Strings.Left(ans1, 1), nowfnt, nuri, CSng(xx + lasx), CSng(yy))
                        If Strings.Left(ans1, 1) >= "(" And Strings.Left(ans1, i) < ":" Then '半角なら
                            lasx = lasx + 14
                            ki = ki + 1
                        Else
                            lasx = lasx + 28
                            ki = ki + 1
                        End If
                    End If
                    ans1 = ans1.Remove(0, 1)
                Next
                ' The overline runs 1 px below the row's top, from the radicand start to 5 px past
                ' its end. Example: ab after a sign at lasx 0 puts the radicand at 22, a ends at
                ' 37 and b at 52, so the line spans xx + 22 to xx + 57.
                g.DrawLine(pen1, xx + syakiasi2, yy + 1, xx + lasx + 5, yy + 1)

            ElseIf Strings.Left(st, 1) = "@" Then
                ' @ groups are drawn as one string in the main font with a flat 16 px per
                ' character.
                st = st.Remove(0, 1) + "   "
                famechang = st.IndexOf("@")
                ans1 = Strings.Left(st, famechang)
                ans2 = ""
                For kimu2 = 1 To ans1.Length + 2
                    ans2 = ans2 + " "
                Next
                st = st.Remove(0, famechang) + ans2
                g.DrawString(ans1, nowfnt, nuri, CSng(xx + lasx + 3), CSng(yy))
                lasx = lasx + ans1.Length * 16
                ki = ki + ans1.Length
            ElseIf Strings.Left(st, 1) = "¢" Then
                ' ¢ groups use the same extraction and 16 px per character, plus an arc over the
                ' text.
                st = st.Remove(0, 1) + "   "
                famechang = st.IndexOf("¢")
                ans1 = Strings.Left(st, famechang)
                ans2 = ""
                For kimu2 = 1 To ans1.Length + 2
                    ans2 = ans2 + " "
                Next
                st = st.Remove(0, famechang) + ans2
                g.DrawString(ans1, nowfnt, nuri, CSng(xx + lasx + 3), CSng(yy))
                ' The arc starts at 185° and sweeps 170°, which traces the upper side of a 10 px
                ' tall ellipse. It is 24 px wide for two characters and 36 px for any other
                ' length.
                If ans1.Length = 2 Then
                    g.DrawArc(pen1, xx + lasx + 8, yy - 2, 24, 10, 185, 170)
                Else
                    g.DrawArc(pen1, xx + lasx + 8, yy - 2, 36, 10, 185, 170)
                End If
                lasx = lasx + ans1.Length * 16
                ki = ki + ans1.Length


            ElseIf Strings.Left(st, 1) = "Æ" Then
                ' ± is a + drawn over a - placed 10 px lower, with a 17 px advance.
                g.DrawString("+", nowfnt, nuri, CSng(xx + lasx + 3), CSng(yy - 2))
                g.DrawString("-", nowfnt, nuri, CSng(xx + lasx + 3), CSng(yy + 8))
                lasx = lasx + 17 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "^" Then
                ' ^ at top level is a small 2 on the row, not raised.
                g.DrawString("2", nowfntt, nuri, CSng(xx + lasx + 3), CSng(yy))
                lasx = lasx + 12 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "Ò" Then
                g.DrawString("2", nowfntt, nuri, CSng(xx + lasx + 3), CSng(yy - 12))
                lasx = lasx + 12 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "Ó" Then
                g.DrawString("3", nowfntt, nuri, CSng(xx + lasx + 3), CSng(yy - 12))
                lasx = lasx + 12 : ki = ki + 1
            ElseIf Strings.Left(st, 1) = "¶" Then
                ' ¶ draws a root sign into the scratch bitmap and paints it stretched to 180 px
                ' high, then whitens a 15×20 area 12 px right of the image's left edge. rootwait
                ' defers the overline until the next item handled by the final Else branch (plain
                ' character or fraction) is done. The overline then spans from syakigtp2 to the
                ' end of that item.
                grap.FillRectangle(Brushes.White, 0, 0, 50, 100)
                grap.DrawString("√", nowfnt, nuri, -7, 0)
                g.DrawImage(bit, xx + lasx + 5, yy - 12, 50, 180)
                g.FillRectangle(Brushes.White, xx + lasx + 17, yy - 12, 15, 20) : lasx = lasx + 13 : ki = ki + 1
                rootwait = True
                syakigtp2 = xx + lasx + 3
            Else
                If Strings.Left(st, 1) = "#" Then
                    ' Fraction #num/den#: the text between the two # marks is split at the first /
                    ' into Firstpart and Secondpart, and their widths come from mojinagasa.
                    ' Example: #1/x^# gives 1 (14 px) over x^ (25 px). Inside a fraction, Ŵ is
                    ' drawn as a slash, since / itself is the separator.
                    kuusyaku = st
                    kuusyaku = kuusyaku.Substring(1)
                    kuusyaku = SLeft(kuusyaku, kuusyaku.IndexOf("#"))

                    Firstpart = SLeft(kuusyaku, kuusyaku.IndexOf("/"))
                    Secondpart = SRight(kuusyaku, kuusyaku.Length - kuusyaku.IndexOf("/") - 1)
                    lasx2 = mojinagasa(Firstpart)
                    lasx3 = mojinagasa(Secondpart)
                    ' st is cut down to start at the closing # (dropped at the loop end) and
                    ' padded, the same scheme the other groups use.
                    st = st.Remove(0, 1) + "  "
                    famechang = st.IndexOf("/") : st = st.Remove(0, famechang + 1) + "                   　  "
                    famechang = st.IndexOf("#") : st = st.Remove(0, famechang) + "                    　 "
                    lasx = lasx + 2

                    ' A numerator of exactly 0 draws just 0, whatever the denominator, with a 15
                    ' px advance and ki + 1.
                    If Firstpart = "0" Then
                        g.DrawString("0", nowfnt, nuri, CSng(xx + lasx), CSng(yy))
                        lasx = lasx + 15 : ki = ki + 1
                    ElseIf Secondpart = "1" Then
                        hako = xx + lasx
                        For j = 0 To Firstpart.Length - 1
                            ' A √ makes the overline cover everything after the first √ in the
                            ' part. teigiji's width is measured now, and the line is drawn after
                            ' the loop from just past the sign.
                            If Firstpart.Substring(j, 1) = "√" Then
                                teigiji = SRight(Firstpart, Firstpart.Length - Firstpart.IndexOf("√") - 1)
                                g.DrawString("√", nowfnt, nuri, CSng(hako), CSng(yy))
                                hako = hako + 15 + 2
                                syakigt = hako
                                syakigt2 = mojinagasa(teigiji)
                                rootwait2 = True
                            ElseIf Firstpart.Substring(j, 1) = "&" Then

                                ' & marks pair up: the first draws a sign and measures the text up
                                ' to the next &, and the second draws the overline over that
                                ' width. onaji holds the open state between the two marks.
                                If onaji = False Then
                                    g.DrawString("√", nowfnt, nuri, CSng(hako), CSng(yy))
                                    ans1 = Firstpart.Substring(j)
                                    hako = hako + 15 + 2
                                    syakiasi2 = hako
                                    ans1 = SRight(ans1, ans1.Length - 1)
                                    onaji = True
                                    ans1 = SLeft(ans1, ans1.IndexOf("&"))
                                    syakiasi = mojinagasa(ans1)
                                Else

                                    g.DrawLine(pen1, syakiasi2, yy + 1, syakiasi2 + syakiasi + 5, yy + 1)

                                    onaji = False
                                End If
                            ElseIf Firstpart.Substring(j, 1) = "Æ" Then
                                ' The inline ± stacks + over - 9 px apart and advances 14.
                                g.DrawString("+", nowfnt, nuri, CSng(hako), CSng(yy - 14 + 12))
                                g.DrawString("-", nowfnt, nuri, CSng(hako), CSng(yy - 4 + 11))

                                hako = hako + 14
                            ElseIf Firstpart.Substring(j, 1) = "^" Then
                                g.DrawString("2", nowfntt, nuri, CSng(hako + 4), CSng(yy - 12 + 12))
                                hako = hako + 10
                            ElseIf Firstpart.Substring(j, 1) = "~" Then
                                g.DrawString("3", nowfntt, nuri, CSng(hako + 4), CSng(yy - 12 + 12))
                                hako = hako + 10

                            ElseIf Firstpart.Substring(j, 1) >= "a" And Firstpart.Substring(j, 1) <= "z" Then
                                ' Letters in the inline numerator sit 5 px above the row.
                                g.DrawString(Firstpart.Substring(j, 1), fntcc, nuri, CSng(hako), CSng(yy - 12 - 5 + 12))

                                If Firstpart.Substring(j, 1) = "m" Or Firstpart.Substring(j, 1) = "w" Then
                                    hako = hako + 22
                                Else
                                    hako = hako + 15
                                End If
                            ElseIf Firstpart.Substring(j, 1) = "Ŵ" Then
                                g.DrawString("/", nowfnt, nuri, CSng(hako), CSng(yy - 12 + 12))
                                hako = hako + 14
                            Else
                                g.DrawString(Firstpart.Substring(j, 1), nowfnt, nuri, CSng(hako), CSng(yy - 12 + 12))
                                ' Characters for which LenB gives 2 advance 28 and others 14,
                                ' matching mojinagasa's Case Else.
                                If LenB(Firstpart.Substring(j, 1)) = 2 Then
                                    hako = hako + 28
                                Else
                                    hako = hako + 14
                                End If
                            End If

                        Next
                        ' Drawn after the loop because the overline's end depends on the width
                        ' measured at the √.
                        If rootwait2 = True Then
                            g.DrawLine(pen1, syakigt, yy + 1, syakigt + syakigt2 + 5, yy + 1)
                            rootwait2 = False
                        End If

                        ' ki grows by both parts' lengths plus 1, even though the denominator 1 is
                        ' not drawn.
                        lasx = lasx + lasx2 - 5
                        ki = ki + Firstpart.Length + Secondpart.Length + 1
                    Else
                        ' Denominator wider: the numerator is shifted right by half the width
                        ' difference so it sits centred over the bar. The Double from / is rounded
                        ' into the Integer with halves going to even, e.g. 15 - 14 = 1 gives 0.5,
                        ' which becomes 0.
                        If lasx2 < lasx3 Then
                            dotwait = (lasx3 - lasx2) / 2
                            ' Both parts start 8 px in from the fraction's left edge, and the bar
                            ' starts 3 px before that.
                            hako = xx + lasx + 8
                            For j = 0 To Firstpart.Length - 1
                                If Firstpart.Substring(j, 1) = "√" Then
                                    teigiji = SRight(Firstpart, Firstpart.Length - Firstpart.IndexOf("√") - 1)
                                    ' Numerator rows sit at yy - 12, i.e. the caller's y, because
                                    ' yy was shifted by 12.
                                    g.DrawString("√", nowfnt, nuri, CSng(hako + dotwait), CSng(yy - 12))
                                    hako = hako + 15 + 2
                                    syakigt = hako
                                    syakigt2 = mojinagasa(teigiji)
                                    rootwait2 = True
                                ElseIf Firstpart.Substring(j, 1) = "&" Then

                                    If onaji = False Then
                                        g.DrawString("√", nowfnt, nuri, CSng(hako + dotwait), CSng(yy - 12))
                                        ans1 = Firstpart.Substring(j)
                                        hako = hako + 15 + 2
                                        syakiasi2 = hako
                                        ans1 = SRight(ans1, ans1.Length - 1)
                                        onaji = True
                                        ans1 = SLeft(ans1, ans1.IndexOf("&"))
                                        syakiasi = mojinagasa(ans1)
                                    Else

                                        ' A numerator & overline is drawn 1 px below the raised
                                        ' row and shifted by dotwait like the glyphs.
                                        g.DrawLine(pen1, syakiasi2 + dotwait, yy - 11, syakiasi2 + dotwait + syakiasi + 5, yy - 11)

                                        onaji = False
                                    End If
                                ElseIf Firstpart.Substring(j, 1) = "Æ" Then
                                    g.DrawString("+", nowfnt, nuri, CSng(hako + dotwait), CSng(yy - 14))
                                    g.DrawString("-", nowfnt, nuri, CSng(hako + dotwait), CSng(yy - 4))

                                    hako = hako + 14
                                ElseIf Firstpart.Substring(j, 1) = "^" Then
                                    g.DrawString("2", nowfntt, nuri, CSng(hako + dotwait + 4), CSng(yy - 12))
                                    hako = hako + 10
                                ElseIf Firstpart.Substring(j, 1) = "~" Then
                                    g.DrawString("3", nowfntt, nuri, CSng(hako + dotwait + 4), CSng(yy - 12))
                                    hako = hako + 10

                                ElseIf Firstpart.Substring(j, 1) >= "a" And Firstpart.Substring(j, 1) <= "z" Then
                                    ' With Ŧ on, letters use nowfnt at 14 px; otherwise they use
                                    ' fntcc at 22 px for m and w and 15 for the rest, drawn 15 px
                                    ' above yy.
                                    If totestart = True Then

                                        g.DrawString(Firstpart.Substring(j, 1), nowfnt, nuri, CSng(hako + dotwait), CSng(yy - 12 - 5 + 5))
                                        hako = hako + 14
                                    Else

                                        g.DrawString(Firstpart.Substring(j, 1), fntcc, nuri, CSng(hako + dotwait), CSng(yy - 12 - 5 + 2))

                                        If Firstpart.Substring(j, 1) = "m" Or Firstpart.Substring(j, 1) = "w" Then
                                            hako = hako + 22
                                        Else
                                            hako = hako + 15
                                        End If

                                    End If
                                ElseIf Firstpart.Substring(j, 1) = "Ŵ" Then
                                    g.DrawString("/", nowfnt, nuri, CSng(hako + dotwait), CSng(yy - 12 + 2))
                                    hako = hako + 14
                                Else
                                    g.DrawString(Firstpart.Substring(j, 1), nowfnt, nuri, CSng(hako + dotwait), CSng(yy - 12))
                                    If LenB(Firstpart.Substring(j, 1)) = 2 Then
                                        hako = hako + 28
                                    Else
                                        hako = hako + 14
                                    End If
                                End If

                            Next
                            If rootwait2 = True Then
                                ' The √ overline is drawn at the numerator's height and shifted by
                                ' dotwait like the glyphs it covers.
                                g.DrawLine(pen1, syakigt + dotwait, yy - 11, syakigt + dotwait + syakigt2 + 5, yy - 11)
                                rootwait2 = False
                            End If

                            ' The wider denominator starts at the same x with no shift; its plain
                            ' rows sit 23 px below the numerator's.
                            hako = lasx + xx + 8
                            For j = 0 To Secondpart.Length - 1
                                If Secondpart.Substring(j, 1) = "√" Then
                                    ' A √ in a denominator is measured by mojinagasa from the √
                                    ' itself, so the width includes the sign's 17 px; the overline
                                    ' drawn after the loop takes 5 px off that.
                                    g.DrawString(Secondpart.Substring(j, 1), nowfnt, nuri, CSng(hako), CSng(23 + yy - 8))
                                    hako = hako + 15 + 2
                                    kuusyakugt = hako
                                    ans1 = Secondpart.Substring(Secondpart.IndexOf("√"))
                                    syakiasi = mojinagasa(ans1)
                                    kuusyakuflag = True
                                ElseIf Secondpart.Substring(j, 1) = "&" Then

                                    If onaji = False Then
                                        g.DrawString("√", nowfnt, nuri, CSng(hako), CSng(23 + yy - 8))
                                        ans1 = Secondpart.Substring(j)
                                        hako = hako + 15 + 2
                                        syakiasi2 = hako
                                        ans1 = SRight(ans1, ans1.Length - 1)
                                        onaji = True
                                        ans1 = SLeft(ans1, ans1.IndexOf("&"))
                                        syakiasi = mojinagasa(ans1)
                                    Else

                                        ' The denominator & overline runs at yy + 16, just above
                                        ' the denominator glyphs.
                                        g.DrawLine(pen1, syakiasi2, 25 + yy - 9, syakiasi2 + syakiasi + 5, 25 + yy - 9)
                                        onaji = False
                                    End If


                                ElseIf Secondpart.Substring(j, 1) >= "a" And Secondpart.Substring(j, 1) <= "z" Then
                                    If totestart = True Then
                                        g.DrawString(Secondpart.Substring(j, 1), nowfnt, nuri, CSng(hako), CSng(23 + yy - 12 - 5 + 2))
                                        hako = hako + 14
                                    Else
                                        g.DrawString(Secondpart.Substring(j, 1), fntcc, nuri, CSng(hako), CSng(23 + yy - 12 - 5 + 2))

                                        If Secondpart.Substring(j, 1) = "m" Or Secondpart.Substring(j, 1) = "w" Then
                                            hako = hako + 22
                                        Else
                                            hako = hako + 15
                                        End If

                                    End If
                                ElseIf Secondpart.Substring(j, 1) = "^" Then
                                    g.DrawString("2", nowfntt, nuri, CSng(hako), CSng(23 + yy - 12 + 2))
                                    hako = hako + 10
                                ElseIf Secondpart.Substring(j, 1) = "~" Then
                                    g.DrawString("3", nowfntt, nuri, CSng(hako), CSng(23 + yy - 12 + 2))
                                    hako = hako + 10
                                ElseIf Secondpart.Substring(j, 1) = "ß" Then
                                    ' ß and á draw a sign with a fixed overline of 18 and 33 px.
                                    ' They turn flagwait on, so the characters after them are
                                    ' drawn at the sign's own row, 23 + yy - 8.
                                    g.DrawString("√", nowfnt, nuri, CSng(hako), CSng(23 + yy - 8))
                                    flagwait = True
                                    hako = hako + 15 + 2
                                    g.DrawLine(pen1, hako, 25 + yy - 9, hako + 18, 25 + yy - 9)
                                ElseIf Secondpart.Substring(j, 1) = "á" Then
                                    g.DrawString("√", nowfnt, nuri, CSng(hako), CSng(23 + yy - 8))
                                    hako = hako + 15 + 2
                                    flagwait = True
                                    g.DrawLine(pen1, hako, 25 + yy - 9, hako + 33, 25 + yy - 9)

                                Else
                                    If flagwait = False Then
                                        ' With flagwait off, Replace shows Ŵ as / and characters
                                        ' use the 23 + yy - 12 row.
                                        g.DrawString(Secondpart.Substring(j, 1).Replace("Ŵ", "/"), nowfnt, nuri, CSng(hako), CSng(23 + yy - 12))
                                        If LenB(Secondpart.Substring(j, 1)) = 2 Then
                                            hako = hako + 28
                                        Else
                                            hako = hako + 14
                                        End If
                                    Else

                                        If Secondpart.Substring(j, 1) = "Ŵ" Then
                                            g.DrawString("/", nowfnt, nuri, CSng(hako), CSng(23 + yy - 8))
                                            hako = hako + 14
                                        Else
                                            g.DrawString(Secondpart.Substring(j, 1), nowfnt, nuri, CSng(hako), CSng(23 + yy - 8))
                                            If LenB(Secondpart.Substring(j, 1)) = 2 Then
                                                hako = hako + 28
                                            Else
                                                hako = hako + 14
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            If kuusyakuflag = True Then
                                g.DrawLine(pen1, kuusyakugt, 25 + yy - 9, kuusyakugt + syakiasi - 5, 25 + yy - 9)
                                kuusyakuflag = False
                            End If

                            ' The fraction bar is at yy + 13, from 5 px in to lasx3 + 18 px in.
                            ' Example: x^ under 1 has lasx3 = 25, giving a 38 px bar, and lasx
                            ' advances 25 + 17 = 42.
                            g.DrawLine(pen1, xx + lasx + 5, 25 + yy - 12, xx + lasx + lasx3 + 13 + 5, 25 + yy - 12)

                            lasx = lasx + lasx3 + 7 + 5 + 5 : ki = ki + Secondpart.Length + 1
                        Else
                            ' Numerator at least as wide: the layout repeats with the roles
                            ' swapped, the denominator shifted by dotwait and the bar sized from
                            ' lasx2. Equal widths give dotwait 0.
                            dotwait = (lasx2 - lasx3) / 2
                            hako = xx + lasx + 8
                            For j = 0 To Firstpart.Length - 1
                                ' The wider numerator is drawn unshifted, so its √ and & overlines
                                ' need no dotwait either.
                                If Firstpart.Substring(j, 1) = "√" Then
                                    teigiji = SRight(Firstpart, Firstpart.Length - Firstpart.IndexOf("√") - 1)
                                    g.DrawString("√", nowfnt, nuri, CSng(hako), CSng(yy - 12))
                                    hako = hako + 15 + 2
                                    syakigt = hako
                                    syakigt2 = mojinagasa(teigiji)
                                    rootwait2 = True
                                ElseIf Firstpart.Substring(j, 1) = "&" Then

                                    If onaji = False Then
                                        g.DrawString("√", nowfnt, nuri, CSng(hako), CSng(yy - 12))
                                        ans1 = Firstpart.Substring(j)
                                        hako = hako + 15 + 2
                                        syakiasi2 = hako
                                        ans1 = SRight(ans1, ans1.Length - 1)
                                        onaji = True
                                        ans1 = SLeft(ans1, ans1.IndexOf("&"))
                                        syakiasi = mojinagasa(ans1)
                                    Else

                                        g.DrawLine(pen1, syakiasi2, yy - 11, syakiasi2 + syakiasi + 5, yy - 11)
                                        onaji = False
                                    End If
                                ElseIf Firstpart.Substring(j, 1) = "Æ" Then
                                    g.DrawString("+", nowfnt, nuri, CSng(hako), CSng(yy - 14))
                                    g.DrawString("-", nowfnt, nuri, CSng(hako), CSng(yy - 4))

                                    hako = hako + 14
                                ElseIf Firstpart.Substring(j, 1) = "^" Then
                                    g.DrawString("2", nowfntt, nuri, CSng(hako + 4), CSng(yy - 12))
                                    hako = hako + 10
                                ElseIf Firstpart.Substring(j, 1) = "~" Then
                                    g.DrawString("3", nowfntt, nuri, CSng(hako + 4), CSng(yy - 12))
                                    hako = hako + 10

                                ElseIf Firstpart.Substring(j, 1) >= "a" And Firstpart.Substring(j, 1) <= "z" Then
                                    If totestart = True Then
                                        g.DrawString(Firstpart.Substring(j, 1), nowfnt, nuri, CSng(hako), CSng(yy - 12 - 5 + 5))
                                        hako = hako + 14
                                    Else
                                        ' fntcc letters here sit at yy - 17, 2 px higher than in
                                        ' the branch where the denominator is wider.
                                        g.DrawString(Firstpart.Substring(j, 1), fntcc, nuri, CSng(hako), CSng(yy - 12 - 5))

                                        If Firstpart.Substring(j, 1) = "m" Or Firstpart.Substring(j, 1) = "w" Then
                                            hako = hako + 22
                                        Else
                                            hako = hako + 15
                                        End If
                                    End If
                                ElseIf Firstpart.Substring(j, 1) = "Ŵ" Then
                                    g.DrawString("/", nowfnt, nuri, CSng(hako), CSng(yy - 12 + 2))
                                    hako = hako + 14
                                Else
                                    g.DrawString(Firstpart.Substring(j, 1), nowfnt, nuri, CSng(hako), CSng(yy - 12))
                                    If LenB(Firstpart.Substring(j, 1)) = 2 Then
                                        hako = hako + 28
                                    Else
                                        hako = hako + 14
                                    End If
                                End If

                            Next
                            If rootwait2 = True Then
                                g.DrawLine(pen1, syakigt, yy - 11, syakigt + syakigt2 + 5, yy - 11)
                                rootwait2 = False
                            End If

                            hako = lasx + xx + 8
                            For j = 0 To Secondpart.Length - 1
                                If Secondpart.Substring(j, 1) = "√" Then
                                    ' Every denominator glyph and overline in this branch adds
                                    ' dotwait to centre the narrower part.
                                    g.DrawString(Secondpart.Substring(j, 1), nowfnt, nuri, CSng(hako + dotwait), CSng(23 + yy - 8))
                                    hako = hako + 15 + 2
                                    kuusyakugt = hako
                                    ans1 = Secondpart.Substring(Secondpart.IndexOf("√"))
                                    syakiasi = mojinagasa(ans1)
                                    kuusyakuflag = True
                                ElseIf Secondpart.Substring(j, 1) = "&" Then

                                    If onaji = False Then
                                        g.DrawString("√", nowfnt, nuri, CSng(hako + dotwait), CSng(23 + yy - 8))
                                        ans1 = Secondpart.Substring(j)
                                        hako = hako + 15 + 2
                                        syakiasi2 = hako
                                        ans1 = SRight(ans1, ans1.Length - 1)
                                        onaji = True
                                        ans1 = SLeft(ans1, ans1.IndexOf("&"))
                                        syakiasi = mojinagasa(ans1)
                                    Else

                                        g.DrawLine(pen1, syakiasi2 + dotwait, 25 + yy - 9, syakiasi2 + syakiasi + 5 + dotwait, 25 + yy - 9)
                                        onaji = False
                                    End If
                                ElseIf Secondpart.Substring(j, 1) >= "a" And Secondpart.Substring(j, 1) <= "z" Then
                                    If totestart = True Then
                                        g.DrawString(Secondpart.Substring(j, 1), nowfnt, nuri, CSng(hako + dotwait), CSng(23 + yy - 12 - 5 + 2))
                                        hako = hako + 15
                                    Else
                                        g.DrawString(Secondpart.Substring(j, 1), fntcc, nuri, CSng(hako + dotwait), CSng(23 + yy - 12 - 5 + 2))

                                        If Secondpart.Substring(j, 1) = "m" Or Secondpart.Substring(j, 1) = "w" Then
                                            hako = hako + 22
                                        Else
                                            hako = hako + 15
                                        End If
                                    End If
                                ElseIf Secondpart.Substring(j, 1) = "^" Then
                                    g.DrawString("2", nowfntt, nuri, CSng(hako + dotwait), CSng(23 + yy - 12 + 2))
                                    hako = hako + 10
                                ElseIf Secondpart.Substring(j, 1) = "~" Then
                                    g.DrawString("3", nowfntt, nuri, CSng(hako + dotwait), CSng(23 + yy - 12 + 2))
                                    hako = hako + 10

                                ElseIf Secondpart.Substring(j, 1) = "Ŵ" Then
                                    g.DrawString("/", nowfnt, nuri, CSng(hako + dotwait), CSng(23 + yy - 12 + 2))
                                    hako = hako + 14
                                ElseIf Secondpart.Substring(j, 1) = "ß" Then
                                    g.DrawString("√", nowfnt, nuri, CSng(hako + dotwait), CSng(23 + yy - 8))
                                    flagwait = True
                                    hako = hako + 15 + 2
                                    g.DrawLine(pen1, hako + dotwait, 25 + yy - 9, hako + 18 + dotwait, 25 + yy - 9)

                                ElseIf Secondpart.Substring(j, 1) = "á" Then
                                    g.DrawString("√", nowfnt, nuri, CSng(hako + dotwait), CSng(23 + yy - 8))
                                    hako = hako + 15 + 2
                                    flagwait = True
                                    g.DrawLine(pen1, hako + dotwait, 25 + yy - 9, hako + 33 + dotwait, 25 + yy - 9)
                                Else
                                    If flagwait = False Then
                                        g.DrawString(Secondpart.Substring(j, 1), nowfnt, nuri, CSng(hako + dotwait), CSng(23 + yy - 12))
                                        If LenB(Secondpart.Substring(j, 1)) = 2 Then
                                            hako = hako + 28
                                        Else
                                            hako = hako + 14
                                        End If
                                    Else
                                        If Secondpart.Substring(j, 1) = "Ŵ" Then
                                            g.DrawString("/", nowfnt, nuri, CSng(hako), CSng(yy - 12 + 12))
                                            hako = hako + 14

                                        Else
                                            g.DrawString(Secondpart.Substring(j, 1), nowfnt, nuri, CSng(hako + dotwait), CSng(23 + yy - 8))
                                            If LenB(Secondpart.Substring(j, 1)) = 2 Then
                                                hako = hako + 28
                                            Else
                                                hako = hako + 14
                                            End If
                                        End If

                                    End If
                                End If
                            Next
                            If kuusyakuflag = True Then
                                g.DrawLine(pen1, kuusyakugt + dotwait, 25 + yy - 9, kuusyakugt + syakiasi - 5 + dotwait, 25 + yy - 9)
                                kuusyakuflag = False
                            End If
                            ' The bar spans lasx2 + 13 px, and lasx then advances by lasx2 + 17,
                            ' with ki counting the numerator's length plus 1.
                            g.DrawLine(pen1, xx + lasx + 5, 25 + yy - 12, xx + lasx + lasx2 + 13 + 5, 25 + yy - 12)

                            lasx = lasx + lasx2 + 7 + 5 + 5 : ki = ki + Firstpart.Length + 1
                        End If
                    End If
                Else
                    ' A plain character is drawn on the row in the main font.
                    g.DrawString(Strings.Left(st, 1), nowfnt, nuri, CSng(xx + lasx), CSng(yy))
                    ' A character whose LenB equals its length counts as narrow: 14 px and ki + 1.
                    ' Others take 28 px and ki + 2, except ° at 12 px, which still adds 2.
                    If Strings.Left(st, 1).Length = LenB(Strings.Left(st, 1)) Then
                        lasx = lasx + 14
                        ki = ki + 1
                    Else
                        If Strings.Left(st, 1) = "°" Then
                            lasx = lasx + 12
                        Else
                            lasx = lasx + 28
                        End If

                        ki = ki + 2
                    End If
                End If
                ' Completes a pending ¶ root with an overline at yy - 12, from the saved start to
                ' the end of the item just drawn.
                If rootwait = True Then
                    g.DrawLine(pen1, syakigtp2, yy - 12, lasx + xx, yy - 12)
                    rootwait = False

                End If
            End If
            ' The wrap test runs after every item: ki reaching 2·su, or lasx passing 27·su.
            ' Example: su = 10 wraps after 20 narrow or 10 wide characters, or as soon as lasx
            ' exceeds 270.
            If ki >= su * 2 Or lasx > 27 * su Then
                ' Mid(st, 2, 1) is the character after the current one. If it is one of these
                ' commas or full stops, it is drawn at the end of this line rather than starting
                ' the next. The appended space makes up for consuming two characters in this pass.
                If Mid(st, 2, 1) = "。" Or Mid(st, 2, 1) = "，" Or Mid(st, 2, 1) = "," Or Mid(st, 2, 1) = "｡" Then
                    g.DrawString(Mid(st, 2, 1), nowfnt, nuri, CSng(xx + lasx), CSng(yy)) : st = st & " " : st = st.Remove(0, 1)
                End If
                ' The next line starts 40 px lower at lasx 0, and totelasx keeps the finished
                ' line's width.
                totelasx = lasx : ki = 0 : yy = yy + gyoukan
                lasx = 0
            End If

            ' Drops the character just handled; after a group, this is the closing delimiter left
            ' at the front.
            st = st.Remove(0, 1) : Next
        ' Releases the objects created here; nuri and g are left alone.
        pen1.Dispose() : grap.Dispose() : bit.Dispose()




    End Sub

    ''' <summary>
    ''' Width in pixels that Gyou2 gives a fraction part or a radicand: the sum of the advance that
    ''' Gyou2 makes for each character inside a fraction. An "&" opens a root, taking the sign's
    ''' 17 px, and the next "&" closes it without advancing.
    ''' </summary>
    Public Function mojinagasa(ByVal st As String) As Integer
        ' nagasa starts at 0, so an empty string measures 0.
        Dim nagasa As Integer
        Dim hiraku As Boolean = False
        For Each moji As Char In st
            Select Case moji
                ' Root signs take 17 px, matching the 15 + 2 advance Gyou2 gives them inside
                ' fractions.
                Case "√"c, "ß"c, "á"c
                    nagasa = nagasa + 17
                Case "&"c
                    ' Only the opening & adds width, and hiraku flips on every &, so the closing
                    ' one adds nothing. Example: &ab& measures 17 + 15 + 15 = 47.
                    If hiraku = False Then nagasa = nagasa + 17
                    hiraku = Not hiraku
                ' ^ and ~ match the 10 px advance of the small 2 and 3 inside fractions.
                Case "^"c, "~"c
                    nagasa = nagasa + 10
                ' Æ (drawn as ±) and Ŵ (drawn as /) both advance 14.
                Case "Æ"c, "Ŵ"c
                    nagasa = nagasa + 14
                ' m and w must stay above the a to z range, because Select Case takes the first
                ' matching Case; below it they would measure 15.
                Case "m"c, "w"c
                    nagasa = nagasa + 22
                Case "a"c To "z"c
                    nagasa = nagasa + 15
                Case Else
                    ' Any other character takes 28 px when LenB reports 2, else 14. Example: x^
                    ' measures 15 + 10 = 25.
                    If LenB(moji) = 2 Then
                        nagasa = nagasa + 28
                    Else
                        nagasa = nagasa + 14
                    End If
            End Select
        Next
        Return nagasa
    End Function
End Class
