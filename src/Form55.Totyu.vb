' Redraws one picture of seven numbered items in two columns, each with a diagram, several text
' lines and an answer line prefixed with 答. Button3_Click clears the shared Graphics g, draws all
' seven diagrams, and then places the text through Gyou2, reading the form fields monst1–monst7,
' the totyu strings and the kota answers. RadioButton1 picks the row pitch. When it is checked,
' the pitch is 430 and an answer summary strip is drawn at the bottom; otherwise the pitch is 480
' and only a full-height column divider is drawn. The finished img is then shown in PictureBox1.
Partial Public Class Form55


    ''' <summary>
    ''' Positions come from offsets added to fixed base coordinates. The base line sits at y = 200 +
    ''' h1, the left column is at x 50–600, and the right column adds xzure = 655. Left rows step by
    ''' rikisuu. Right rows step by rikisuu plus an extra drop h, so any change to that spacing must
    ''' be made in both the drawing block and the matching Gyou2 block.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' usiro and mae are horizontal offsets for the small boxes. xzure shifts a figure into the
        ' right half of the 1310-wide canvas. h is the extra vertical drop used only by the right
        ' column.
        Dim digit, gap, mae, usiro, xzure, rikisuu, h As Integer

        ' rikisuu is the vertical pitch between rows. With 430 the four left baselines fall at y
        ' 200, 630, 1060 and 1490; with 480 they fall at 200, 680, 1160 and 1640.
        If RadioButton1.Checked = True Then
            rikisuu = 430
        Else
            rikisuu = 480
        End If

        ' g outlives this click, so the white fill erases the previous drawing before anything new
        ' is drawn.
        g.FillRectangle(Brushes.White, 0, 0, 1310, 1950)
        ' pan15 becomes the dotted outline of the large box, pan2 draws the thick base lines, and
        ' pan3 outlines the small boxes.
        Dim pan15 As New Pen(Color.Black, 1)
        Dim pan2 As New Pen(Color.Black, 2)
        Dim pan3 As New Pen(Color.Black, 1)
        Dim font1 As New Font("ＭＳ 明朝", 12)

        pan15.DashStyle = Drawing2D.DashStyle.Dot '点線にする

        ' digit is the top y of the text blocks and gap their x. Item numbers and statements use
        ' gap - 30 = 10.
        digit = 0
        gap = 40
        Dim h1 As Integer


        h1 = 0  '基準？の高さ

        ' Every diagram repeats one pattern. A 2-px line runs from x 50 to 600, and a dotted
        ' 350×50 box spans x 150–500 with its bottom on that line. The small 50×15 boxes end at y
        ' 195 on the line, and each has four 5×5 dots at inner x offsets 5, 10, 35 and 40.
        g.DrawLine(pan2, 50, 200 + h1, 600, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150, 150 + h1, 350, 50) '枠線
        usiro = 0
        ' In row 1 the small boxes are at x 100–150, just outside the dotted box's left edge, and
        ' at x 450–500, inside its right end.
        g.DrawRectangle(pan3, 100 + usiro, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro, 194 + h1, 5, 5)
        usiro = 350
        g.DrawRectangle(pan3, 100 + usiro, 180, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro, 194 + h1, 5, 5)

        mae = 0
        ' In row 2 the right box moves by mae = 50 to x 500–550, just outside the dotted box.
        h1 = rikisuu

        g.DrawLine(pan2, 50, 200 + h1, 600, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150, 150 + h1, 350, 50) '枠線
        usiro = 0
        g.DrawRectangle(pan3, 100 + usiro, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae, 194 + h1, 5, 5)

        mae = 50
        usiro = 350
        g.DrawRectangle(pan3, 100 + usiro + mae, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae, 194 + h1, 5, 5)

        ' In row 3 the left box moves inside the dotted box to x 150–200, and the right box stays
        ' at x 500–550.
        h1 = rikisuu * 2
        usiro = 50
        mae = 0

        g.DrawLine(pan2, 50, 200 + h1, 600, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150, 150 + h1, 350, 50) '枠線
        g.DrawRectangle(pan3, 100 + usiro, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae, 194 + h1, 5, 5)

        mae = 50
        usiro = 350
        g.DrawRectangle(pan3, 100 + usiro + mae, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae, 194 + h1, 5, 5)

        ' In row 4 both small boxes sit inside the dotted box, at x 150–200 and x 450–500.
        h1 = rikisuu * 3
        usiro = 50
        mae = 0

        g.DrawLine(pan2, 50, 200 + h1, 600, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150, 150 + h1, 350, 50) '枠線
        g.DrawRectangle(pan3, 100 + usiro, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae, 194 + h1, 5, 5)

        mae = 0
        usiro = 350
        g.DrawRectangle(pan3, 100 + usiro + mae, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae, 194 + h1, 5, 5)

        ' Each right-column figure is drawn in two passes on the same baseline. The line and
        ' dotted box are drawn again at the same place, so the passes differ only in their small
        ' boxes: one plain and one gray per pass. Figure 5 starts 40 px lower than left row 1.
        xzure = 655
        h1 = 40
        usiro = 0
        mae = 0

        g.DrawLine(pan2, 50 + xzure, 200 + h1, 600 + xzure, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150 + xzure, 150 + h1, 350, 50) '枠線
        g.DrawRectangle(pan3, 100 + usiro + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        mae = 0
        usiro = 400
        ' The gray fill is painted before the outline so the black border stays visible on top of
        ' it.
        g.FillRectangle(Brushes.LightGray, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.DrawRectangle(pan3, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        ' Second pass for figure 5: a plain box at x 955 (usiro 200) and a gray box at x 1005
        ' (usiro 250).
        usiro = 200
        mae = 0

        g.DrawLine(pan2, 50 + xzure, 200 + h1, 600 + xzure, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150 + xzure, 150 + h1, 350, 50) '枠線
        g.DrawRectangle(pan3, 100 + usiro + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        mae = 0
        usiro = 250
        g.FillRectangle(Brushes.LightGray, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.DrawRectangle(pan3, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        ' h is 3/10 of the pitch. The division yields a Double that is converted back to Integer:
        ' 430 gives 129 and 480 gives 144.
        h = rikisuu * 3 / 10
        xzure = 655
        ' For figure 6 with pitch 430, h1 = 40 + 129 + 430 = 599, so its baseline lands at y 799.
        ' With 480 it is 664, giving a baseline at 864.
        h1 = 40 + h + rikisuu
        usiro = 0
        mae = 0

        g.DrawLine(pan2, 50 + xzure, 200 + h1, 600 + xzure, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150 + xzure, 150 + h1, 350, 50) '枠線
        g.DrawRectangle(pan3, 100 + usiro + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        mae = 0
        ' Figure 6 uses the same plain 100 / gray 400 first pass as figure 5, but its second pass
        ' swaps the order: plain at usiro 250, gray at 200.
        usiro = 400
        g.FillRectangle(Brushes.LightGray, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.DrawRectangle(pan3, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        usiro = 250
        mae = 0

        g.DrawLine(pan2, 50 + xzure, 200 + h1, 600 + xzure, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150 + xzure, 150 + h1, 350, 50) '枠線
        g.DrawRectangle(pan3, 100 + usiro + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        mae = 0
        usiro = 200
        g.FillRectangle(Brushes.LightGray, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.DrawRectangle(pan3, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        h = rikisuu * 3 / 10
        xzure = 655
        ' The extra 110 gives figure 7 more room. With pitch 430, h1 = 40 + 129 + 860 + 110 = 1139
        ' and the baseline is at 1339; with 480 the baseline is at 1454.
        h1 = 40 + h + (rikisuu * 2) + 110
        usiro = 0
        mae = 0

        g.DrawLine(pan2, 50 + xzure, 200 + h1, 600 + xzure, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150 + xzure, 150 + h1, 350, 50) '枠線
        g.DrawRectangle(pan3, 100 + usiro + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        mae = 0
        ' Here the gray box uses usiro 350 instead of 400, so on the right it sits at x 1105–1155.
        usiro = 350
        g.FillRectangle(Brushes.LightGray, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.DrawRectangle(pan3, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        usiro = 200
        mae = 0

        g.DrawLine(pan2, 50 + xzure, 200 + h1, 600 + xzure, 200 + h1) '上の線
        g.DrawRectangle(pan15, 150 + xzure, 150 + h1, 350, 50) '枠線
        g.DrawRectangle(pan3, 100 + usiro + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)

        mae = 0
        usiro = 250
        g.FillRectangle(Brushes.LightGray, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.DrawRectangle(pan3, 100 + usiro + mae + xzure, 180 + h1, 50, 15) '枠線
        g.FillEllipse(Brushes.Black, 105 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 110 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 140 + usiro + mae + xzure, 194 + h1, 5, 5)
        g.FillEllipse(Brushes.Black, 135 + usiro + mae + xzure, 194 + h1, 5, 5)


        ' The item number and the statement share the same anchor. Solution lines go at y + 220
        ' and y + 270, and the answer sits further right, at x 400 and y 320.
        Gyou2(gap - 30, digit, "1.", 5, Brushes.Black, "m")
        Gyou2(gap - 30, digit, monst1, 22, Brushes.Black, "m")
        Gyou2(gap, digit + 220, totyu1, 22, Brushes.Black, "m")
        Gyou2(gap, digit + 270, totyu11, 22, Brushes.Black, "m")

        Gyou2(gap + 360, digit + 320, "答. " & kota10, 20, Brushes.Black, "m")

        ' Items 2–4 have three solution lines, so their answer line drops to y + 370 and starts at
        ' x 380.
        Gyou2(gap - 30, digit + rikisuu, "2.", 5, Brushes.Black, "m")
        Gyou2(gap - 30, digit + rikisuu, monst2, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu + 220, totyu2, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu + 270, totyu21, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu + 320, totyu22, 22, Brushes.Black, "m")
        Gyou2(gap + 340, digit + rikisuu + 370, "答. " & kota20, 20, Brushes.Black, "m")

        Gyou2(gap - 30, digit + rikisuu * 2, "3.", 5, Brushes.Black, "m")
        Gyou2(gap - 30, digit + rikisuu * 2, monst3, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu * 2 + 220, totyu3, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu * 2 + 270, totyu31, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu * 2 + 320, totyu32, 22, Brushes.Black, "m")
        Gyou2(gap + 340, digit + rikisuu * 2 + 370, "答. " & kota30, 20, Brushes.Black, "m")

        Gyou2(gap - 30, digit + rikisuu * 3, "4.", 5, Brushes.Black, "m")
        Gyou2(gap - 30, digit + rikisuu * 3, monst4, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu * 3 + 220, totyu4, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu * 3 + 270, totyu41, 22, Brushes.Black, "m")
        Gyou2(gap, digit + rikisuu * 3 + 320, totyu42, 22, Brushes.Black, "m")
        Gyou2(gap + 340, digit + rikisuu * 3 + 370, "答. " & kota40, 20, Brushes.Black, "m")

        ' In the right column the text base is always the figure's h1 minus 40: 0, rikisuu + h,
        ' and 2·rikisuu + h + 110. The four solution lines run from y + 260 to y + 410, and the
        ' answer is at y + 460.
        Gyou2(gap - 30 + xzure, digit, "5.", 5, Brushes.Black, "m")
        Gyou2(gap - 30 + xzure, digit, monst5, 22, Brushes.Black, "m")

        Gyou2(gap + xzure, digit + 260, totyu5, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + 310, totyu51, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + 360, totyu52, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + 410, totyu53, 22, Brushes.Black, "m")
        Gyou2(gap + 360 + xzure, digit + 460, "答. " & kota60, 20, Brushes.Black, "m")

        ' Item 6 reads totyu7x and kota80, and item 7 reads totyu8x and kota90. These pairings
        ' must stay aligned with the fields filled elsewhere.
        Gyou2(gap - 30 + xzure, digit + rikisuu + h, "6.", 5, Brushes.Black, "m")
        Gyou2(gap - 30 + xzure, digit + rikisuu + h, monst6, 22, Brushes.Black, "m")

        Gyou2(gap + xzure, digit + rikisuu + h + 260, totyu7, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + rikisuu + h + 310, totyu71, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + rikisuu + h + 360, totyu72, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + rikisuu + h + 410, totyu73, 22, Brushes.Black, "m")
        Gyou2(gap + 360 + xzure, digit + rikisuu + h + 460, "答. " & kota80, 20, Brushes.Black, "m")


        Gyou2(gap - 30 + xzure, digit + rikisuu * 2 + h + 110, "7.", 5, Brushes.Black, "m")
        Gyou2(gap - 30 + xzure, digit + rikisuu * 2 + h + 110, monst7, 22, Brushes.Black, "m")

        Gyou2(gap + xzure, digit + rikisuu * 2 + h + 110 + 260, totyu8, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + rikisuu * 2 + h + 110 + 310, totyu81, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + rikisuu * 2 + h + 110 + 360, totyu82, 22, Brushes.Black, "m")
        Gyou2(gap + xzure, digit + rikisuu * 2 + h + 110 + 410, totyu83, 22, Brushes.Black, "m")

        Gyou2(gap + 360 + xzure, digit + rikisuu * 2 + h + 110 + 460, "答. " & kota90, 20, Brushes.Black, "m")


        ' The strip at y 1810 fits only with pitch 430. There the lowest text lines are left item
        ' 4's answer at 1660 and item 7's answer at 1559. With 480, item 4's answer reaches y 1810
        ' itself, so the strip is left out.
        If RadioButton1.Checked = True Then

            ' Collects all seven answers into one line, in the same item order as the blocks
            ' above.
            Gyou2(0, 1850, "1." & kota10 & "  2. " & kota20 & "  3. " & kota30 & "  4. " & kota40 & "  5. " & kota60 & "  6. " & kota80 & "  7. " & kota90, 50, Brushes.Black, "m") '解答がのっている

            g.DrawLine(pen1b, 0, 1810, 1310, 1810)
            ' 1800 - 2000 + 200 evaluates to 0, so this divider runs from the top down to y 1800
            ' and stops just above the horizontal rule at 1810.
            g.DrawLine(pen1b, 0 + 655, 1800 - 2000 + 200, 655, 1800)
        Else
            ' Without the strip, the column divider spans the whole height.
            g.DrawLine(pen1b, 0 + 655, 0, 655, 2000)

        End If

        ' Runs only after every drawing call, so the picture box receives the complete image.
        PictureBox1.Image = img
        ' Only the objects created in this method are disposed; g, img and pen1b are kept for
        ' later clicks.
        pan15.Dispose() : pan2.Dispose() : pan3.Dispose() : font1.Dispose()
    End Sub

End Class
