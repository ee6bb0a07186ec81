''' <summary>
''' Generates six kinds of solid-of-revolution exercises, draws each one as a flat profile beside a
''' vertical axis, and computes its surface area and volume as multiples of π. A problem routine
''' (mon1 to mon6) draws random sizes into the shared fields and fills kx/ky/kz (kxs/kys/kzs for
''' problem 6) with the profile in an x–z plane around (300,300,300). It turns the profile with
''' xturn(−90) so z becomes screen y, draws it on img with rkaku3 corner marks and senho length
''' labels, and stores the answers in monkota. The kaiten routines sweep the same profile around the
''' axis with zturn in 5° frames, tilt it with xturn and yturn, and paint translucent facets; the
''' nagasa routines redraw the flat figure from the stored fields. monnum tells the buttons and
''' scrollbars which routine set to call, and a problem routine has to run first because the others
''' read only the state it leaves.
''' </summary>
Public Class Form51
    ''' <summary>
    ''' Millisecond system clock from winmm; Wait measures its pauses against it.
    ''' </summary>
    Public Declare Function timeGetTime Lib "winmm.dll" () As UInteger
    ''' <summary>
    ''' Worksheet bitmap that Button8 fills with all six figures, each scaled to 480×480, and hands
    ''' to Form52.
    ''' </summary>
    Public canvas As New Bitmap(1300, 1935)
    Public gc As Graphics = Graphics.FromImage(canvas)
    ''' <summary>
    ''' Main 600×600 drawing surface for every flat figure and every sweep; g draws on it and
    ''' PictureBox1 shows it, so each routine first paints the whole 600×600 area white.
    ''' </summary>
    Dim img As New Bitmap(600, 600)
    Dim g As Graphics = Graphics.FromImage(img)

    Dim img2 As New Bitmap(600, 600)
    Dim g2 As Graphics = Graphics.FromImage(img2)
    ''' <summary>
    ''' Answer panel shown in PictureBox3; problem routines blank its top 243 pixels and Button7
    ''' writes the answers there, calling pbun for fractions.
    ''' </summary>
    Dim img3 As New Bitmap(180, 320)
    Dim g3 As Graphics = Graphics.FromImage(img3)
    ''' <summary>
    ''' fnts draws the caption at y 520, fnt the titles and answers, fnt1 the labels that end in
    ''' "cm", fntt the small exponent digits in Button7 and fnte the labels senho writes without a
    ''' unit.
    ''' </summary>
    Dim fnts As New Font("ＭＳ 明朝", 16)
    Dim fnt As New Font("ＭＳ 明朝", 24)

    Dim fntc As New Font("Times New Roman", 26)
    Dim fntcc As New Font("Times New Roman", 26, FontStyle.Italic)

    Dim fnt1 As New Font("ＭＳ Ｐゴシック", 20)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)
    Dim fnte As New Font("Times New Roman", 32, FontStyle.Italic)
    ''' <summary>
    ''' pen1a, pen1b and pen1r colour the outline parts in the sweeps; pen2b draws the flat profile
    ''' and the axis line. hpen gets its dash pattern in mon5, and npen gets one on every senho
    ''' call.
    ''' </summary>
    Dim pen1b As New Pen(Color.Black, 1)
    Dim pen1a As New Pen(Color.Blue, 1)
    Dim pen2b As New Pen(Color.Black, 2)

    Dim pen3b As New Pen(Color.Black, 3)
    Dim pen4b As New Pen(Color.Black, 4)
    Dim hpen As New Pen(Color.Black, 1)
    Dim npen As New Pen(Color.Black, 1)

    Dim pen1r As New Pen(Color.Red, 1)
    ''' <summary>
    ''' One generator shared by all problem routines, so each click draws fresh sizes.
    ''' </summary>
    Dim rnd As New Random()
    ''' <summary>
    ''' Answer slots, three per problem: surface area over π, volume numerator over π and volume
    ''' denominator (1 or 3). Problem 1 uses 1–3, problem 2 uses 4–6, problem 3 uses 7–9, problem 4
    ''' uses 10–12, problem 5 uses 13–14 with no denominator, and problem 6 uses 15–17; index 0 is
    ''' not written.
    ''' </summary>
    Public monkota(17) As Integer

    ''' <summary>
    ''' Number (1–6) of the last generated problem; the scrollbars and Buttons 7, 10, 11 and 12
    ''' branch on it.
    ''' </summary>
    Public monnum As Integer


    ''' <summary>
    ''' mon3 and mon4 declare locals with these names, so inside those methods their assignments go
    ''' to the locals and leave these fields unchanged.
    ''' </summary>
    Public pr1, pr2, pr3, pr4 As Integer
    Public pa1, pa2, pa3 As Integer
    ''' <summary>
    ''' Profile points of problems 1–5 in pixels, used from index 1. x is cx plus the distance from
    ''' the axis, y stays cy, and z is the height that xturn(−90) turns into screen y. Each problem
    ''' writes only the indices it needs, so higher entries keep values from an earlier problem.
    ''' </summary>
    Public kx(36), ky(36), kz(36) As Integer
    ''' <summary>
    ''' Pixel sizes of the current figure: rrp and rr2p are radii, hhp and hh2p are heights.
    ''' Example: problem 1 with the 3-4-5 triple and rrp 201 gives hhp = 201·4/3 = 268.
    ''' </summary>
    Public rrp, rr2p As Integer
    Public hhp, hh2p As Integer
    Public a1p, a3p, a2p As Integer
    Public ap As Integer
    ''' <summary>
    ''' baip scales the cylinder or the second triangle in problems 1, 3, 4 and 5, and sets both
    ''' radius and height in problem 2; bai2p scales problem 2's centimetre values.
    ''' </summary>
    Public baip, bai2p As Integer
    ''' <summary>
    ''' Centimetre values shown on labels and used in the answers: xxp and xx2p radii, xxhp and
    ''' xxh2p heights, xyp and yyp slant lengths. They are Integers, so each division result is
    ''' rounded to the nearest whole number, ties to even.
    ''' </summary>
    Public xxp, xx2p, yyp As Integer
    Public xyp As Integer
    Public xxhp, xxh2p As Integer

    ''' <summary>
    ''' Centre of every rotation; each problem sets it to (300,300,300), which puts the axis at
    ''' screen x 300, where the figures draw their axis line from y 100 to y 500.
    ''' </summary>
    Public cx, cy, cz As Integer
    ''' <summary>
    ''' Profile points for problem 6, held apart from kx because that profile runs to index 39.
    ''' </summary>
    Public kxs(40), kys(40), kzs(40) As Integer
    ''' <summary>
    ''' True makes the scrollbars redraw the full 360° view; False, set after Button10's animation,
    ''' makes them redraw the partial sweep that stops at ap.
    ''' </summary>
    Public zuhyouji As Boolean
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        mon4()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        mon1()
    End Sub
    ''' <summary>
    ''' Builds problem 4: a cone on a cylinder on a hemisphere, all with radius rrp. The outline
    ''' runs from apex kx(1) down the slant to kx(2), down the cylinder side to kx(3), and along a
    ''' quarter circle back to the axis at kx(21). kx(22) and kx(23) are axis points at the levels
    ''' of kx(3) and kx(2), and the answers go to monkota(10..12).
    ''' </summary>
    Public Sub mon4()
        monnum = 4

        Dim xed(25), yed(25), zed(25) As Integer

        Dim zer(3) As Integer
        Dim p1 As Integer
        Dim x1, x2, x3 As Integer
        ' These locals reuse the names of the pr/pa/a1p fields, so every assignment below stays
        ' inside this method.
        Dim pr1, pr2, pr3, pr4, pa1, pa3 As Integer
        Dim a1p As Integer

        Dim baitemp As Integer
        ' baitemp in 11..60 selects one of six Pythagorean triples x1:x2:x3 (radius : cone height
        ' : slant). The 44–60 branch covers 17 of the 50 values, so it is picked most often.
        baitemp = rnd.Next(11, 61)
        Select Case baitemp
            Case 11 To 20
                rrp = 162
                x1 = 4
                x2 = 3
                x3 = 5
                baip = rnd.Next(2, 5)
                ' Cone height in pixels is rrp·x2/x1 and cylinder height is rrp/x1·baip. Example:
                ' 162·3/4 = 121.5 rounds to 122, and baip 2 gives hh2p = 81.
                hhp = rrp * x2 / x1
                hh2p = rrp / x1 * baip
                ' p1 is the figure's total height (cone + cylinder + hemisphere radius) minus the
                ' 400-pixel axis span. At 0 or above, the cylinder is dropped by zeroing hh2p and
                ' baip. Example: baip 4 gives 122 + 162 + 162 − 400 = 46, so the cylinder goes;
                ' baip 2 gives −35, so it stays.
                p1 = hhp + hh2p + rrp - 400
                If p1 < 0 Then
                Else
                    hh2p = 0
                    baip = 0
                End If
                ' The radius in cm is a multiple of x1, so the heights and slant derived from it
                ' come out whole: xxp 8 with x1 4 gives a cone height of 6 and a slant of 10.
                xxp = rnd.Next(1, 10) * x1

            Case 21 To 25
                rrp = 162
                x1 = 12
                x2 = 5
                x3 = 13
                baip = rnd.Next(4, 11)
                hhp = rrp * x2 / x1
                hh2p = rrp / x1 * baip
                p1 = hhp + hh2p + rrp - 400
                If p1 < 0 Then
                Else
                    hh2p = 0
                    baip = 0
                End If
                xxp = rnd.Next(1, 3) * x1

            Case 26 To 31
                rrp = 162
                x1 = 15
                x2 = 8
                x3 = 17
                baip = rnd.Next(6, 16)
                hhp = rrp * x2 / x1
                hh2p = rrp / x1 * baip
                p1 = hhp + hh2p + rrp - 400
                If p1 < 0 Then
                Else
                    hh2p = 0
                    baip = 0
                End If
                xxp = rnd.Next(1, 3) * x1
            Case 32 To 37
                rrp = 162
                x1 = 20
                x2 = 21
                x3 = 29
                baip = 5
                hhp = rrp * x2 / x1
                hh2p = rrp / x1 * baip
                p1 = hhp + hh2p + rrp - 400
                If p1 < 0 Then
                Else
                    hh2p = 0
                    baip = 0
                End If

                xxp = 20


            Case 38 To 43
                rrp = 167
                x1 = 21
                x2 = 20
                x3 = 29
                baip = rnd.Next(5, 10)
                hhp = rrp * x2 / x1
                hh2p = rrp / x1 * baip
                p1 = hhp + hh2p + rrp - 400
                If p1 < 0 Then
                Else
                    hh2p = 0
                    baip = 0
                End If
                xxp = 21
            Case 44 To 60
                rrp = 168
                x1 = 24
                x2 = 7
                x3 = 25
                baip = rnd.Next(5, 27)
                ' In this branch the largest baip, 26, gives 49 + 182 + 168 − 400 = −1, so this
                ' branch keeps its cylinder every time.
                hhp = rrp * x2 / x1
                hh2p = rrp / x1 * baip
                p1 = hhp + hh2p + rrp - 400
                If p1 < 0 Then
                Else
                    hh2p = 0
                    baip = 0
                End If
                xxp = 24
        End Select
        ' Centimetre lengths scale by xxp/x1: cone height, slant, and cylinder height; the
        ' cylinder height is 0 when the cylinder was dropped above.
        xxhp = xxp * x2 / x1
        xyp = xxp * x3 / x1
        xxh2p = xxp / x1 * baip

        ' These go to the locals declared at the top; they feed the labels and the answer formulas
        ' below.
        pr1 = xxp
        pr2 = hhp
        pr3 = xxhp
        pr4 = xyp
        pa1 = xxh2p
        pa3 = hh2p

        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        ' The parts are stacked so the figure is centred on cz: the apex sits at cz − (hhp + hh2p
        ' + rrp)/2, and each later point lies lower by the next part's height.
        kz(1) = cz - hhp / 2 - hh2p / 2 - rrp / 2
        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz + hhp / 2 - hh2p / 2 - rrp / 2
        kx(3) = cx + rrp
        ky(3) = cy
        kz(3) = cz + hhp / 2 + hh2p / 2 - rrp / 2

        ' Nineteen points at 0°, 5°, …, 90° on a circle of radius rrp centred on the axis at the
        ' cylinder's bottom. They fill kx(3) (0°, the bottom rim) through kx(21) (90°, the lowest
        ' axis point). The z offset uses the locals pr2 = hhp and pa3 = hh2p, so kx(3) lands on
        ' the value set above.
        For i = 0 To 18
            p1 = i * 5
            kx(i + 3) = cx + rrp * Math.Cos(p1 / 180 * Math.PI)
            ky(i + 3) = cy
            kz(i + 3) = cz + rrp * Math.Sin(p1 / 180 * Math.PI) - rrp / 2 + pr2 / 2 + pa3 / 2
        Next
        ' kx(22) and kx(23) sit on the axis at the bottom and top of the cylinder; they anchor the
        ' radius lines, the corner marks and the centre dot.
        kx(21) = cx
        ky(21) = cy
        kz(21) = cz + hhp / 2 + hh2p / 2 + rrp / 2
        kx(23) = cx
        ky(23) = cy
        kz(23) = cz + hhp / 2 - hh2p / 2 - rrp / 2
        kx(22) = cx
        ky(22) = cy
        kz(22) = cz + hhp / 2 + hh2p / 2 - rrp / 2
        a1p = -90
        a2p = a1p
        ' xturn(−90) about the x axis through the centre maps each (x, cy, z) to screen (x, z), so
        ' the profile stands upright with the axis at x 300.
        For i = 1 To 25
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        ' Blanks any answer Button7 left in PictureBox3, so an old answer never appears beside a
        ' new figure.
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        ' Segments 1→2 through 20→21 trace the outline: the slant, the cylinder side and the
        ' quarter arc.
        For i = 1 To 20
            g.DrawLine(pen2b, xed(i), yed(i), xed(i + 1), yed(i + 1))
        Next


        ' Thin lines from the cylinder's top and bottom rims to the axis show the two radii.
        g.DrawLine(pen1b, xed(2), yed(2), xed(23), yed(23))
        g.DrawLine(pen1b, xed(22), yed(22), xed(3), yed(3))

        g.DrawLine(pen2b, 300, 100, 300, 500)
        ' Corner marks at the cone's base centre (23) and at the hemisphere's centre (22).
        rkaku3(xed(1), yed(1), xed(23), yed(23), xed(2), yed(2))
        rkaku3(xed(21), yed(21), xed(22), yed(22), xed(3), yed(3))
        ' The cylinder's corner mark, height label and second radius label appear only when the
        ' cylinder was kept.
        If hh2p > 0 Then
            rkaku3(xed(23), yed(23), xed(2), yed(2), xed(3), yed(3))
            senho(xed(2), yed(2), xed(3), yed(3), 1, pa1.ToString, 1)
            senho(xed(2), yed(2), xed(23), yed(23), 2, pr1.ToString, 1)
        End If
        g.FillEllipse(Brushes.Black, xed(22) - 4, yed(22) - 4, 8, 8)
        ' Labels: cone height along the axis, radius at the cylinder bottom, slant from apex to
        ' rim, and hemisphere radius along the axis, each drawn with "cm".
        senho(xed(1), yed(1), xed(23), yed(23), 2, pr3.ToString, 1)
        senho(xed(3), yed(3), xed(22), yed(22), 1, pr1.ToString, 1)
        senho(xed(1), yed(1), xed(2), yed(2), 1, pr4.ToString, 1)

        senho(xed(21), yed(21), xed(22), yed(22), 1, pr1.ToString, 1)
        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()

        Dim ok4, ok41 As Integer
        ' Surface area over π is cone side r·l plus cylinder side 2·r·h plus hemisphere 2·r².
        ' Example with r 8, h 4 and slant 10: 80 + 64 + 128 = 272.
        ok4 = pr4 * pr1 + 2 * pr1 * pa1 + 2 * pr1 * pr1
        monkota(10) = ok4
        ' Three times the volume over π is 3·r²·h for the cylinder, r²·(cone height) for the cone
        ' and 2·r³ for the hemisphere. The example gives 768 + 384 + 1024 = 2176, which leaves
        ' remainder 1 when divided by 3, so 2176 is stored over 3. A multiple of 3 is stored
        ' already divided, with denominator 1.
        ok41 = 3 * pr1 * pr1 * pa1 + pr1 * pr1 * pr3 + 2 * pr1 * pr1 * pr1
        If ok41 Mod 3 = 0 Then
            monkota(11) = ok41 / 3
            monkota(12) = 1
        Else
            monkota(11) = ok41
            monkota(12) = 3
        End If
    End Sub
    ''' <summary>
    ''' Draws problem 4's full solid at once: 76 frames of the 23 profile points, frame k turned 5·k
    ''' degrees about the axis and then tilted by the values in TextBox2 and TextBox3.
    ''' </summary>
    Public Sub kaiten4()
        Dim xed(75, 25), yed(75, 25), zed(75, 25) As Integer

        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)

        ' zturn turns about the axis of revolution (x = cx, y = cy), so each profile point traces
        ' a circle. Example: (cx + rrp, cy, z) at 90° goes to (cx, cy + rrp, z).
        For k = 0 To 75
            ax = 5 * k
            For i = 1 To 23
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            ' View tilt: xturn by ay first, then yturn by az. Swapping the order changes the
            ' picture, because turns about different axes do not commute.
            For i = 1 To 23
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 23
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        ' Slice j joins frame j to frame j + 1, so slices 0–71 reach frame 72 and cover exactly
        ' 360°.
        For j = 0 To 71
            ' Meridian of the slice: cone slant in blue, cylinder side in black, arc in red; the
            ' two lines after it draw the slice's piece of the top and bottom rim circles.
            g.DrawLine(pen1a, xed(j, 1), yed(j, 1), xed(j, 2), yed(j, 2))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j, 3), yed(j, 3))
            For i = 0 To 17
                g.DrawLine(pen1r, xed(j, i + 3), yed(j, i + 3), xed(j, i + 4), yed(j, i + 4))

            Next
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j + 1, 2), yed(j + 1, 2))
            g.DrawLine(pen1b, xed(j, 3), yed(j, 3), xed(j + 1, 3), yed(j + 1, 3))

            ' Each quad joins points i and i + 1 on frames j and j + 1, one facet of the surface.
            ' Alpha 50 or 30 lets facets behind it show through.
            For i = 1 To 1

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, 0, i * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 2 To 2

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, 50, 50))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next


            ' i stops at 22, so the green value 50 − 2·i never drops below 6; Color.FromArgb
            ' throws for any component outside 0–255.
            For i = 3 To 22

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(30, 0, 50 - i * 2, 0))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
        Next


        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws problem 4's solid in one pass from the start angle in TextBox1 up to ap: frame k sits
    ''' at TextBox1 + 5·k degrees.
    ''' </summary>
    Public Sub kaiten41zu()
        Dim xed(75, 25), yed(75, 25), zed(75, 25) As Integer

        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)
        Dim axw As Integer = ax

        For k = 0 To 75
            ax = 5 * k + axw
            For i = 1 To 23
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            For i = 1 To 23
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 23
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        ' ap/5 sets the last slice. ap 355 gives slices 0–71, the whole circle; ap 90 gives 0–18,
        ' which is 19 slices or 95°.
        For j = 0 To ap / 5 Step 1
            g.DrawLine(pen1a, xed(j, 1), yed(j, 1), xed(j, 2), yed(j, 2))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j, 3), yed(j, 3))
            For i = 0 To 17
                g.DrawLine(pen1r, xed(j, i + 3), yed(j, i + 3), xed(j, i + 4), yed(j, i + 4))

            Next
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j + 1, 2), yed(j + 1, 2))
            g.DrawLine(pen1b, xed(j, 3), yed(j, 3), xed(j + 1, 3), yed(j + 1, 3))

            For i = 1 To 1

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, 0, i * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 2 To 2

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, 50, 50))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next


            For i = 3 To 22

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(30, 0, 50 - i * 2, 0))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next

        Next
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Animates the same partial sweep as kaiten41zu, pausing 100 ms after each slice and showing
    ''' img again, so the solid appears to grow around the axis.
    ''' </summary>
    Public Sub kaiten41()
        Dim xed(75, 25), yed(75, 25), zed(75, 25) As Integer

        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)
        Dim axw As Integer = ax

        For k = 0 To 75
            ax = 5 * k + axw
            For i = 1 To 23
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            For i = 1 To 23
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 23
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To ap / 5 Step 1
            g.DrawLine(pen1a, xed(j, 1), yed(j, 1), xed(j, 2), yed(j, 2))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j, 3), yed(j, 3))
            For i = 0 To 17
                g.DrawLine(pen1r, xed(j, i + 3), yed(j, i + 3), xed(j, i + 4), yed(j, i + 4))

            Next
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j + 1, 2), yed(j + 1, 2))
            g.DrawLine(pen1b, xed(j, 3), yed(j, 3), xed(j + 1, 3), yed(j + 1, 3))

            For i = 1 To 1

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, 0, i * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 2 To 2

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, 50, 50))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next


            For i = 3 To 22

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(30, 0, 50 - i * 2, 0))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next

            ' Wait processes pending UI messages, which lets PictureBox1 repaint between slices;
            ' at ap 355 the 72 slices take about 7.2 seconds.
            Wait(100)

            PictureBox1.Image = img
        Next

    End Sub
    ''' <summary>
    ''' Redraws problem 4's flat figure and labels from the stored fields, without new random values
    ''' and without touching monkota; Button12 calls it to bring the figure back after a sweep.
    ''' </summary>
    Public Sub nagasa4()

        Dim xed(25), yed(25), zed(25) As Integer
        Dim a3 As Integer
        Dim zer(3) As Integer
        Dim p1, p2 As Integer

        Dim h1, h2, h3, h4 As Integer
        Dim a1p As Integer

        ' Local copies of the shared centimetre values feed the labels; a3 = hh2p shifts the arc
        ' down to the cylinder's bottom, as in mon4.
        p1 = xxp
        h1 = hhp
        h2 = xxhp
        h3 = xyp
        h4 = xxh2p
        a3 = hh2p

        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp / 2 - hh2p / 2 - rrp / 2
        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz + hhp / 2 - hh2p / 2 - rrp / 2
        kx(3) = cx + rrp
        ky(3) = cy
        kz(3) = cz + hhp / 2 + hh2p / 2 - rrp / 2

        For i = 0 To 18
            p2 = i * 5
            kx(i + 3) = cx + rrp * Math.Cos(p2 / 180 * Math.PI)
            ky(i + 3) = cy
            kz(i + 3) = cz + rrp * Math.Sin(p2 / 180 * Math.PI) - rrp / 2 + h1 / 2 + a3 / 2
        Next
        kx(21) = cx
        ky(21) = cy
        kz(21) = cz + hhp / 2 + hh2p / 2 + rrp / 2
        kx(23) = cx
        ky(23) = cy
        kz(23) = cz + hhp / 2 - hh2p / 2 - rrp / 2
        kx(22) = cx
        ky(22) = cy
        kz(22) = cz + hhp / 2 + hh2p / 2 - rrp / 2
        a1p = -90
        a2p = a1p
        For i = 1 To 25
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        For i = 1 To 20
            g.DrawLine(pen2b, xed(i), yed(i), xed(i + 1), yed(i + 1))
        Next


        g.DrawLine(pen1b, xed(2), yed(2), xed(23), yed(23))
        g.DrawLine(pen1b, xed(22), yed(22), xed(3), yed(3))

        g.DrawLine(pen2b, 300, 100, 300, 500)
        rkaku3(xed(1), yed(1), xed(23), yed(23), xed(2), yed(2))
        rkaku3(xed(21), yed(21), xed(22), yed(22), xed(3), yed(3))
        ' As in mon4, the cylinder's mark and labels appear only when hh2p is above 0.
        If hh2p > 0 Then
            rkaku3(xed(23), yed(23), xed(2), yed(2), xed(3), yed(3))
            senho(xed(2), yed(2), xed(3), yed(3), 1, h4.ToString, 1)
            senho(xed(2), yed(2), xed(23), yed(23), 2, p1.ToString, 1)
        End If

        g.FillEllipse(Brushes.Black, xed(22) - 4, yed(22) - 4, 8, 8)

        senho(xed(1), yed(1), xed(23), yed(23), 2, h2.ToString, 1)
        senho(xed(3), yed(3), xed(22), yed(22), 1, p1.ToString, 1)
        senho(xed(1), yed(1), xed(2), yed(2), 1, h3.ToString, 1)

        senho(xed(21), yed(21), xed(22), yed(22), 1, p1.ToString, 1)
        PictureBox1.Image = img
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        mon5()
    End Sub
    ''' <summary>
    ''' Builds problem 5: a parallelogram with one vertical side on the axis and the opposite side
    ''' at radius rrp. Turning it gives a cylinder with a cone added at one end and the same cone
    ''' cut from the other. Answers go to monkota(13) and monkota(14).
    ''' </summary>
    Public Sub mon5()
        monnum = 5

        Dim xed(10), yed(10), zed(10) As Integer
        Dim zer(3) As Integer
        hpen.DashPattern = New Single() {5, 5, 5, 5}
        Dim p1 As Integer

        Dim x1, x2, x3, h1, h2, h3, hx4 As Integer
        Dim i As Integer
        Dim a1p As Integer
        Dim baitemp As Integer
        ' baitemp in 0..50 picks the triple; the 0–10 branch uses 3-4-5 with baip fixed at 1.
        baitemp = rnd.Next(0, 51)
        Select Case baitemp
            Case 0 To 10
                rrp = 201
                x1 = 3
                x2 = 4
                x3 = 5
                baip = 1
                xxp = rnd.Next(1, 11) * x1
            Case 11 To 20
                rrp = 180
                x1 = 4
                x2 = 3
                x3 = 5
                baip = rnd.Next(2, 5)
                xxp = rnd.Next(1, 11) * x1

            Case 21 To 25
                rrp = 180
                x1 = 12
                x2 = 5
                x3 = 13
                baip = rnd.Next(4, 11)
                xxp = rnd.Next(1, 3) * x1

            Case 26 To 31
                rrp = 180
                x1 = 15
                x2 = 8
                x3 = 17
                baip = rnd.Next(6, 20)
                xxp = rnd.Next(1, 3) * x1
            Case 32 To 37
                rrp = 200
                x1 = 20
                x2 = 21
                x3 = 29
                baip = rnd.Next(5, 16)
                xxp = rnd.Next(1, 3) * x1
            Case 38 To 43
                rrp = 210
                x1 = 21
                x2 = 20
                x3 = 29
                baip = rnd.Next(5, 16)
                xxp = rnd.Next(1, 3) * x1
            Case 44 To 50
                rrp = 192
                x1 = 24
                x2 = 7
                x3 = 25
                baip = rnd.Next(5, 14)
                xxp = rnd.Next(1, 3) * x1


        End Select
        ' Pixel and centimetre sizes follow mon1. hhp is the vertical drop of the slanted sides,
        ' and hh2p is the length of the vertical sides. Example, 0–10 branch with xxp 6: hhp 268,
        ' hh2p 67, cone height 8, slant 10, side 2.
        hhp = rrp * x2 / x1
        xxhp = xxp * x2 / x1
        xyp = xxp * x3 / x1
        xxh2p = xxp / x1 * baip
        hh2p = rrp / x1 * baip

        p1 = xxp
        h1 = hhp
        h2 = xxhp
        h3 = xyp
        hx4 = xxh2p
        i = hh2p

        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        ' Vertices 1 and 4 sit on the axis hh2p apart, and 2 and 3 sit at radius rrp, also hh2p
        ' apart; 1→2 and 4→3 both drop hhp, which makes the shape a parallelogram. Points 5 and 6
        ' are the axis points level with 2 and 3.
        kz(1) = cz - hhp / 2 - hh2p / 2

        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz + hhp / 2 - hh2p / 2

        kx(3) = cx + rrp
        ky(3) = cy
        kz(3) = cz + hhp / 2 + hh2p / 2

        kx(4) = cx
        ky(4) = cy
        kz(4) = cz + hhp / 2 + hh2p / 2 - hhp
        kx(5) = cx
        ky(5) = cy
        kz(5) = cz + hhp / 2 - hh2p / 2
        kx(5) = cx
        ky(5) = cy
        kz(5) = cz + hhp / 2 - hh2p / 2

        kx(6) = cx
        ky(6) = cy
        kz(6) = cz + hhp / 2 + hh2p / 2

        a1p = -90
        a2p = a1p
        For i = 1 To 6
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("平行四辺形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, xed(1), yed(1), xed(2), yed(2))
        g.DrawLine(pen2b, xed(2), yed(2), xed(3), yed(3))

        g.DrawLine(hpen, xed(5), yed(5), xed(2), yed(2))
        g.DrawLine(pen2b, xed(4), yed(4), xed(3), yed(3))
        g.DrawLine(hpen, xed(3), yed(3), xed(6), yed(6))
        g.DrawLine(hpen, xed(6), yed(6), xed(4), yed(4))

        g.DrawLine(pen2b, 300, 100, 300, 500)

        ' Corner marks at axis point 5 (between 1 and 2) and at point 6 (between 3 and 4).
        rkaku3(xed(1), yed(1), xed(5), yed(5), xed(2), yed(2))
        rkaku3(xed(3), yed(3), xed(6), yed(6), xed(4), yed(4))

        ' Labels give each cone's height along the axis, the side length, both slants and the
        ' radius at top and bottom.
        senho(xed(1), yed(1), xed(5), yed(5), 2, h2.ToString, 1)
        senho(xed(2), yed(2), xed(3), yed(3), 1, hx4.ToString, 1)
        senho(xed(4), yed(4), xed(3), yed(3), 2, h3.ToString, 1)
        senho(xed(1), yed(1), xed(2), yed(2), 1, h3.ToString, 1)

        senho(xed(4), yed(4), xed(6), yed(6), 2, h2.ToString, 1)
        senho(xed(2), yed(2), xed(5), yed(5), 2, p1.ToString, 1)
        senho(xed(3), yed(3), xed(6), yed(6), 1, p1.ToString, 1)
        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()

        Dim ok4, ok41 As Integer
        ' Surface area over π is cylinder side 2·r·h plus two cone sides r·l each. The volume is
        ' r²·h, because the added and removed cones cancel. Example with r 6, h 2 and slant 10: 24
        ' + 120 = 144, and the volume is 72.
        ok4 = 2 * p1 * hx4 + h3 * p1 * 2
        monkota(13) = ok4
        ok41 = p1 * p1 * hx4
        monkota(14) = ok41
    End Sub
    ''' <summary>
    ''' Redraws problem 5's flat figure from the stored fields, without new values and without
    ''' touching monkota.
    ''' </summary>
    Public Sub nagasa5()
        Dim xed(10), yed(10), zed(10) As Integer
        Dim zer(3) As Integer
        hpen.DashPattern = New Single() {5, 5, 5, 5}
        Dim p1 As Integer

        Dim h1, h2, h3, hx4 As Integer
        Dim i As Integer
        Dim a1p As Integer

        p1 = xxp
        h1 = hhp
        h2 = xxhp
        h3 = xyp
        hx4 = xxh2p
        i = hh2p

        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp / 2 - hh2p / 2

        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz + hhp / 2 - hh2p / 2

        kx(3) = cx + rrp
        ky(3) = cy
        kz(3) = cz + hhp / 2 + hh2p / 2

        kx(4) = cx
        ky(4) = cy
        kz(4) = cz + hhp / 2 + hh2p / 2 - hhp
        kx(5) = cx
        ky(5) = cy
        kz(5) = cz + hhp / 2 - hh2p / 2
        kx(5) = cx
        ky(5) = cy
        kz(5) = cz + hhp / 2 - hh2p / 2

        kx(6) = cx
        ky(6) = cy
        kz(6) = cz + hhp / 2 + hh2p / 2

        a1p = -90
        a2p = a1p
        For i = 1 To 6
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("平行四辺形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, xed(1), yed(1), xed(2), yed(2))
        g.DrawLine(pen2b, xed(2), yed(2), xed(3), yed(3))

        g.DrawLine(hpen, xed(5), yed(5), xed(2), yed(2))
        g.DrawLine(pen2b, xed(4), yed(4), xed(3), yed(3))
        g.DrawLine(hpen, xed(3), yed(3), xed(6), yed(6))
        g.DrawLine(hpen, xed(6), yed(6), xed(4), yed(4))

        g.DrawLine(pen2b, 300, 100, 300, 500)

        rkaku3(xed(1), yed(1), xed(5), yed(5), xed(2), yed(2))
        rkaku3(xed(3), yed(3), xed(6), yed(6), xed(4), yed(4))

        senho(xed(1), yed(1), xed(5), yed(5), 2, h2.ToString, 1)
        senho(xed(2), yed(2), xed(3), yed(3), 1, hx4.ToString, 1)
        senho(xed(4), yed(4), xed(3), yed(3), 2, h3.ToString, 1)
        senho(xed(1), yed(1), xed(2), yed(2), 1, h3.ToString, 1)

        senho(xed(4), yed(4), xed(6), yed(6), 2, h2.ToString, 1)
        senho(xed(2), yed(2), xed(5), yed(5), 1, p1.ToString, 1)
        senho(xed(3), yed(3), xed(6), yed(6), 1, p1.ToString, 1)
        PictureBox1.Image = img

    End Sub
    ''' <summary>
    ''' Builds problem 1: a right triangle on top of a rectangle, both with radius rrp, so the solid
    ''' is a cone on a cylinder. Answers go to monkota(1..3).
    ''' </summary>
    Public Sub mon1()
        monnum = 1

        Dim xed(10), yed(10), zed(10) As Integer
        Dim zer(3) As Integer
        Dim p1 As Integer

        Dim x1, x2, x3, h1, h2, h3, h4 As Integer
        Dim a1p As Integer
        Dim baitemp As Integer
        ' baitemp in 0..50 picks the triple radius:height:slant. The 0–10 branch uses 3-4-5 with
        ' baip 1, and each branch makes xxp a multiple of x1 so the derived lengths come out
        ' whole.
        baitemp = rnd.Next(0, 51)
        Select Case baitemp
            Case 0 To 10
                rrp = 201
                x1 = 3
                x2 = 4
                x3 = 5
                baip = 1
                xxp = rnd.Next(1, 11) * x1
            Case 11 To 20
                rrp = 180
                x1 = 4
                x2 = 3
                x3 = 5
                baip = rnd.Next(2, 5)
                xxp = rnd.Next(1, 11) * x1

            Case 21 To 25
                rrp = 180
                x1 = 12
                x2 = 5
                x3 = 13
                baip = rnd.Next(4, 11)
                xxp = rnd.Next(1, 3) * x1

            Case 26 To 31
                rrp = 180
                x1 = 15
                x2 = 8
                x3 = 17
                baip = rnd.Next(6, 20)
                xxp = rnd.Next(1, 3) * x1
            Case 32 To 37
                rrp = 200
                x1 = 20
                x2 = 21
                x3 = 29
                baip = rnd.Next(5, 16)
                xxp = rnd.Next(1, 3) * x1
            Case 38 To 43
                rrp = 210
                x1 = 21
                x2 = 20
                x3 = 29
                baip = rnd.Next(5, 16)
                xxp = rnd.Next(1, 3) * x1
            Case 44 To 50
                rrp = 192
                x1 = 24
                x2 = 7
                x3 = 25
                baip = rnd.Next(5, 14)
                xxp = rnd.Next(1, 3) * x1


        End Select
        ' Example, 11–20 branch with xxp 8 and baip 2: hhp 135, cone height 6, slant 10, cylinder
        ' height 4, hh2p 90.
        hhp = rrp * x2 / x1
        xxhp = xxp * x2 / x1
        xyp = xxp * x3 / x1
        xxh2p = xxp / x1 * baip
        hh2p = rrp / x1 * baip

        p1 = xxp
        h1 = hhp
        h2 = xxhp
        h3 = xyp
        h4 = xxh2p
        Dim a3 As Integer = hh2p

        cx = 300
        cy = 300
        cz = 300
        ' Vertices: 1 the apex on the axis, 2 and 3 the top and bottom of the rim at radius rrp, 4
        ' the bottom centre, 5 the centre of the cone's base.
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp / 2 - hh2p / 2

        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz + hhp / 2 - hh2p / 2

        kx(3) = cx + rrp
        ky(3) = cy
        kz(3) = cz + hhp / 2 + hh2p / 2

        kx(4) = cx
        ky(4) = cy
        kz(4) = cz + hhp / 2 + hh2p / 2

        kx(5) = cx
        ky(5) = cy
        kz(5) = cz + hhp / 2 - hh2p / 2

        a1p = -90
        a2p = a1p
        For i = 1 To 5
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, xed(1), yed(1), xed(2), yed(2))
        g.DrawLine(pen2b, xed(2), yed(2), xed(3), yed(3))

        g.DrawLine(pen1b, xed(5), yed(5), xed(2), yed(2))
        g.DrawLine(pen2b, xed(4), yed(4), xed(3), yed(3))
        g.DrawLine(pen2b, 300, 100, 300, 500)
        ' Corner marks at points 5, 4 and 3.
        rkaku3(xed(2), yed(2), xed(5), yed(5), xed(4), yed(4))
        rkaku3(xed(5), yed(5), xed(4), yed(4), xed(3), yed(3))
        rkaku3(xed(4), yed(4), xed(3), yed(3), xed(2), yed(2))
        senho(xed(1), yed(1), xed(5), yed(5), 2, h2.ToString, 1)
        senho(xed(2), yed(2), xed(3), yed(3), 1, h4.ToString, 1)
        senho(xed(4), yed(4), xed(3), yed(3), 2, p1.ToString, 1)
        senho(xed(1), yed(1), xed(2), yed(2), 1, h3.ToString, 1)
        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()

        Dim ok, ok1 As Integer
        ' Surface area over π is cone side r·l plus base disc r² plus cylinder side 2·r·h.
        ' Example: 80 + 64 + 64 = 208.
        ok = h3 * p1 + p1 * p1 + 2 * p1 * h4
        monkota(1) = ok
        ' Three times the volume over π is 3·r²·h + r²·(cone height). Example: 768 + 384 = 1152,
        ' which divides by 3, so 384 is stored with denominator 1.
        ok1 = 3 * p1 * p1 * h4 + p1 * p1 * h2
        If ok1 Mod 3 = 0 Then
            monkota(2) = ok1 / 3
            monkota(3) = 1
        Else
            monkota(2) = ok1
            monkota(3) = 3
        End If
    End Sub
    ''' <summary>
    ''' Draws the full solid for any profile held in kx points 1–4; problems 1, 3 and 5 all use it.
    ''' </summary>
    Public Sub kaiten1()
        Dim xed(75, 4), yed(75, 4), zed(75, 4) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)

        For k = 0 To 75
            ax = 5 * k
            For i = 1 To 4
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            For i = 1 To 4
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 4
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To 71
            g.DrawLine(pen1a, xed(j, 1), yed(j, 1), xed(j, 2), yed(j, 2))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j, 3), yed(j, 3))
            g.DrawLine(pen1r, xed(j, 4), yed(j, 4), xed(j, 3), yed(j, 3))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j + 1, 2), yed(j + 1, 2))
            g.DrawLine(pen1b, xed(j, 3), yed(j, 3), xed(j + 1, 3), yed(j + 1, 3))
            ' Quads between neighbouring profile points; red i·50 stays within 150 and green j·2
            ' within 142, inside the 0–255 range Color.FromArgb accepts.
            For i = 0 To 3

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 50, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next

        Next


        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Partial sweep for profiles 1–4, drawn in one pass from the TextBox1 angle in 5° steps up to
    ''' ap/5 + 1 slices.
    ''' </summary>
    Public Sub kaiten11zu()
        Dim xed(75, 4), yed(75, 4), zed(75, 4) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)
        Dim axw As Integer = ax

        For k = 0 To 75
            ax = 5 * k + axw
            For i = 1 To 4
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            For i = 1 To 4
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 4
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To ap / 5 Step 1
            g.DrawLine(pen1a, xed(j, 1), yed(j, 1), xed(j, 2), yed(j, 2))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j, 3), yed(j, 3))
            g.DrawLine(pen1r, xed(j, 4), yed(j, 4), xed(j, 3), yed(j, 3))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j + 1, 2), yed(j + 1, 2))
            g.DrawLine(pen1b, xed(j, 3), yed(j, 3), xed(j + 1, 3), yed(j + 1, 3))
            For i = 0 To 3

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 50, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                PictureBox1.Image = img
                b1.Dispose()
            Next

        Next

    End Sub
    ''' <summary>
    ''' Animated version of kaiten11zu: it waits 100 ms after each slice, and the image is shown
    ''' again after each facet.
    ''' </summary>
    Public Sub kaiten11()
        Dim xed(75, 4), yed(75, 4), zed(75, 4) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)
        Dim axw As Integer = ax

        For k = 0 To 75
            ax = 5 * k + axw
            For i = 1 To 4
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            For i = 1 To 4
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 4
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To ap / 5 Step 1
            g.DrawLine(pen1a, xed(j, 1), yed(j, 1), xed(j, 2), yed(j, 2))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j, 3), yed(j, 3))
            g.DrawLine(pen1r, xed(j, 4), yed(j, 4), xed(j, 3), yed(j, 3))
            g.DrawLine(pen1b, xed(j, 2), yed(j, 2), xed(j + 1, 2), yed(j + 1, 2))
            g.DrawLine(pen1b, xed(j, 3), yed(j, 3), xed(j + 1, 3), yed(j + 1, 3))
            For i = 0 To 3

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 50, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                PictureBox1.Image = img
                b1.Dispose()
            Next

            Wait(100)

        Next


    End Sub
    ''' <summary>
    ''' Redraws problem 1's flat figure from the stored fields. It does not clear PictureBox3, so an
    ''' answer Button7 has drawn stays visible.
    ''' </summary>
    Public Sub nagasa1()

        Dim p1, h1, h2, h3, h4, a3 As Integer
        Dim zer(3) As Integer
        Dim a1p As Integer

        Dim xed(10), yed(10), zed(10) As Integer

        p1 = xxp
        h1 = hhp
        h2 = xxhp
        h3 = xyp
        h4 = xxh2p
        a3 = hh2p

        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp / 2 - hh2p / 2

        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz + hhp / 2 - hh2p / 2

        kx(3) = cx + rrp
        ky(3) = cy
        kz(3) = cz + hhp / 2 + hh2p / 2

        kx(4) = cx
        ky(4) = cy
        kz(4) = cz + hhp / 2 + hh2p / 2

        kx(5) = cx
        ky(5) = cy
        kz(5) = cz + hhp / 2 - hh2p / 2

        a1p = -90
        a2p = a1p
        For i = 1 To 5
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)


        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, xed(1), yed(1), xed(2), yed(2))
        g.DrawLine(pen2b, xed(2), yed(2), xed(3), yed(3))

        g.DrawLine(pen1b, xed(5), yed(5), xed(2), yed(2))
        g.DrawLine(pen2b, xed(4), yed(4), xed(3), yed(3))
        g.DrawLine(pen2b, 300, 100, 300, 500)
        rkaku3(xed(2), yed(2), xed(5), yed(5), xed(4), yed(4))
        rkaku3(xed(5), yed(5), xed(4), yed(4), xed(3), yed(3))
        rkaku3(xed(4), yed(4), xed(3), yed(3), xed(2), yed(2))
        senho(xed(1), yed(1), xed(5), yed(5), 2, h2.ToString, 1)
        senho(xed(2), yed(2), xed(3), yed(3), 1, h4.ToString, 1)
        senho(xed(4), yed(4), xed(3), yed(3), 2, p1.ToString, 1)
        senho(xed(1), yed(1), xed(2), yed(2), 1, h3.ToString, 1)
        PictureBox1.Image = img
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        mon2()
    End Sub
    ''' <summary>
    ''' Builds problem 2: a quarter circle on top of a rectangle, both with radius rrp, so the solid
    ''' is a hemisphere on a cylinder. Answers go to monkota(4..6).
    ''' </summary>
    Public Sub mon2()
        monnum = 2

        Dim xed(25), yed(25), zed(25) As Integer
        Dim zer(3) As Integer


        Dim p1, p2 As Integer
        ' baip trades radius for height. rrp = 100 + 10·baip is capped at 200 and hhp = 300 −
        ' 10·baip, so rrp + hhp is 400 for baip up to 10 and less above that, never taller than
        ' the axis line.
        baip = rnd.Next(0, 21)
        bai2p = rnd.Next(1, 7)
        rrp = 100 + baip * 10
        If rrp > 200 Then
            rrp = 200
        End If
        ' Centimetre values scale the pixels by bai2p/100. Example: baip 10 and bai2p 3 give a
        ' radius of 6 and h2 = 200/100·3 = 6. baip 5 with bai2p 3 gives 150/100·3 = 4.5, which is
        ' stored as 4 because ties round to even.
        xxp = rrp / 100 * bai2p
        hhp = 300 - baip * 10
        Dim h2, h1 As Integer
        Dim a1p As Integer
        h2 = hhp / 100 * bai2p
        p1 = xxp
        h1 = hhp
        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - rrp / 2 - hhp / 2


        ' Points 1–19 lie on a quarter circle from the top of the axis (0°) to the rim (90°),
        ' centred on the axis rrp below the top; i = 0 rewrites kx(1) with the same place.
        For i = 0 To 18
            p2 = i * 5
            kx(i + 1) = cx + rrp * Math.Sin(p2 / 180 * Math.PI)
            ky(i + 1) = cy
            kz(i + 1) = cz - rrp * Math.Cos(p2 / 180 * Math.PI) + rrp / 2 - h1 / 2
        Next
        ' Point 19 repeats the rim; 20 is the bottom rim, 21 the bottom centre and 22 the axis
        ' point level with the rim.
        kx(19) = cx + rrp
        ky(19) = cy
        kz(19) = cz + rrp / 2 - hhp / 2
        kx(20) = cx + rrp
        ky(20) = cy
        kz(20) = cz + rrp / 2 + hhp / 2
        kx(21) = cx
        ky(21) = cy
        kz(21) = cz + rrp / 2 + hhp / 2
        kx(22) = cx
        ky(22) = cy
        kz(22) = cz + rrp / 2 - hhp / 2
        a1p = -90
        a2p = a1p
        For i = 1 To 25
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)


        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        ' Segments 1→2 through 21→22 trace the arc, the cylinder side, the bottom radius and the
        ' axis piece back up to point 22.
        For i = 1 To 21
            g.DrawLine(pen2b, xed(i), yed(i), xed(i + 1), yed(i + 1))
        Next


        g.DrawLine(pen1b, xed(22), yed(22), xed(19), yed(19))
        g.FillEllipse(Brushes.Black, xed(22) - 4, yed(22) - 4, 8, 8)
        g.DrawLine(pen2b, 300, 100, 300, 500)
        ' Corner marks at points 22, 20 and 21.
        rkaku3(xed(21), yed(21), xed(22), yed(22), xed(19), yed(19))
        rkaku3(xed(21), yed(21), xed(20), yed(20), xed(19), yed(19))
        rkaku3(xed(22), yed(22), xed(21), yed(21), xed(20), yed(20))

        senho(xed(22), yed(22), xed(19), yed(19), 2, p1.ToString, 1)
        senho(xed(21), yed(21), xed(22), yed(22), 1, h2.ToString, 1)
        senho(xed(1), yed(1), xed(22), yed(22), 1, p1.ToString, 1)
        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()
        Dim ok1, ok2 As Integer
        ' Surface area over π is base r² plus side 2·r·h plus hemisphere 2·r². Example with r 6
        ' and h 6: 36 + 72 + 72 = 180.
        ok1 = p1 * p1 + 2 * p1 * h2 + 2 * p1 * p1
        monkota(4) = ok1
        ' Three times the volume over π is 3·r²·h + 2·r³. Example: 648 + 432 = 1080, stored as 360
        ' with denominator 1.
        ok2 = 3 * p1 * p1 * h2 + 2 * p1 * p1 * p1
        If ok2 Mod 3 = 0 Then
            monkota(5) = ok2 / 3
            monkota(6) = 1
        Else
            monkota(5) = ok2
            monkota(6) = 3
        End If

    End Sub
    ''' <summary>
    ''' Partial sweep for problem 2's 22-point profile, drawn in one pass from the TextBox1 angle up
    ''' to ap.
    ''' </summary>
    Public Sub kaiten21zu()
        Dim xed(75, 25), yed(75, 25), zed(75, 25) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)

        Dim axw As Integer = ax

        For k = 0 To 75
            ax = 5 * k + axw

            For i = 1 To 25
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)

            Next
            For i = 1 To 25
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 25
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To ap / 5 Step 1

            ' Arc 1→19 in blue, cylinder side 19→20 in black, bottom radius 20→21 in red; rim arcs
            ' at points 19 and 20.
            For i = 1 To 18

                g.DrawLine(pen1a, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j, 20), yed(j, 20))
            g.DrawLine(pen1r, xed(j, 20), yed(j, 20), xed(j, 21), yed(j, 21))
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j + 1, 19), yed(j + 1, 19))
            g.DrawLine(pen1b, xed(j, 20), yed(j, 20), xed(j + 1, 20), yed(j + 1, 20))
            ' Twenty facets per slice, one between each pair of neighbouring profile points.
            For i = 0 To 19

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)

                PictureBox1.Image = img

                b1.Dispose()
            Next

        Next

    End Sub
    ''' <summary>
    ''' Animated version of kaiten21zu, pausing 100 ms after each slice.
    ''' </summary>
    Public Sub kaiten21()
        Dim xed(75, 25), yed(75, 25), zed(75, 25) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)

        Dim axw As Integer = ax

        For k = 0 To 75
            ax = 5 * k + axw

            For i = 1 To 25
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)

            Next
            For i = 1 To 25
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 25
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To ap / 5 Step 1

            For i = 1 To 18

                g.DrawLine(pen1a, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j, 20), yed(j, 20))
            g.DrawLine(pen1r, xed(j, 20), yed(j, 20), xed(j, 21), yed(j, 21))
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j + 1, 19), yed(j + 1, 19))
            g.DrawLine(pen1b, xed(j, 20), yed(j, 20), xed(j + 1, 20), yed(j + 1, 20))
            For i = 0 To 19

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)

                PictureBox1.Image = img

                b1.Dispose()
            Next

            Wait(100)

        Next

    End Sub
    ''' <summary>
    ''' Full 360° view of problem 2's solid, 72 slices drawn at once.
    ''' </summary>
    Public Sub kaiten2()
        Dim xed(75, 25), yed(75, 25), zed(75, 25) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)

        For k = 0 To 75
            ax = 5 * k
            For i = 1 To 25
                zer = zturn(cx, cy, cz, kx(i), ky(i), kz(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)

            Next
            For i = 1 To 25
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 25
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To 71

            For i = 1 To 18

                g.DrawLine(pen1a, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j, 20), yed(j, 20))
            g.DrawLine(pen1r, xed(j, 20), yed(j, 20), xed(j, 21), yed(j, 21))
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j + 1, 19), yed(j + 1, 19))
            g.DrawLine(pen1b, xed(j, 20), yed(j, 20), xed(j + 1, 20), yed(j + 1, 20))
            For i = 0 To 19

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)

                b1.Dispose()
            Next

        Next
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Redraws problem 2's flat figure; h2 is recomputed from hhp and bai2p because mon2 kept it
    ''' only as a local.
    ''' </summary>
    Public Sub nagasa2()
        Dim xed(25), yed(25), zed(25) As Integer
        Dim zer(3) As Integer


        Dim p1, p2 As Integer

        Dim h1, h2 As Integer
        Dim a1p As Integer
        h2 = hhp / 100 * bai2p
        p1 = xxp
        h1 = hhp
        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - rrp / 2 - hhp / 2


        For i = 0 To 18
            p2 = i * 5
            kx(i + 1) = cx + rrp * Math.Sin(p2 / 180 * Math.PI)
            ky(i + 1) = cy
            kz(i + 1) = cz - rrp * Math.Cos(p2 / 180 * Math.PI) + rrp / 2 - h1 / 2
        Next
        kx(19) = cx + rrp
        ky(19) = cy
        kz(19) = cz + rrp / 2 - hhp / 2
        kx(20) = cx + rrp
        ky(20) = cy
        kz(20) = cz + rrp / 2 + hhp / 2
        kx(21) = cx
        ky(21) = cy
        kz(21) = cz + rrp / 2 + hhp / 2
        kx(22) = cx
        ky(22) = cy
        kz(22) = cz + rrp / 2 - hhp / 2
        a1p = -90
        a2p = a1p
        For i = 1 To 25
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        For i = 1 To 21
            g.DrawLine(pen2b, xed(i), yed(i), xed(i + 1), yed(i + 1))
        Next


        g.DrawLine(pen1b, xed(22), yed(22), xed(19), yed(19))
        g.FillEllipse(Brushes.Black, xed(22) - 4, yed(22) - 4, 8, 8)
        g.DrawLine(pen2b, 300, 100, 300, 500)
        rkaku3(xed(21), yed(21), xed(22), yed(22), xed(19), yed(19))
        rkaku3(xed(21), yed(21), xed(20), yed(20), xed(19), yed(19))
        rkaku3(xed(22), yed(22), xed(21), yed(21), xed(20), yed(20))

        senho(xed(22), yed(22), xed(19), yed(19), 2, p1.ToString, 1)
        senho(xed(21), yed(21), xed(22), yed(22), 1, h2.ToString, 1)
        senho(xed(1), yed(1), xed(22), yed(22), 1, p1.ToString, 1)
        PictureBox1.Image = img

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        mon3()
    End Sub
    ''' <summary>
    ''' Builds problem 3: two cones sharing one base plane. The lower cone has its apex at axis
    ''' point 4 and base radius rrp. The upper cone has its apex at axis point 1 and radius rr2p,
    ''' and the ring 2→3 joins them. Answers go to monkota(7..9).
    ''' </summary>
    Public Sub mon3()
        monnum = 3
        Dim xed(10), yed(10), zed(10) As Integer
        Dim zer(3) As Integer
        Dim p1, h1, h2, h3, h4, a3 As Integer
        Dim a1p As Integer
        ' Each branch fixes the lower cone's triple p1:h1:h2 (radius:height:slant) and the upper
        ' cone's h3:h4:a3, which is a multiple of 3-4-5.
        Select Case rnd.Next(0, 6)
            Case 0
                rrp = 200
                p1 = 4 : h1 = 3 : h2 = 5 : h3 = 3 : h4 = 4 : a3 = 5
                xxp = rnd.Next(1, 10) * 4
            Case 1
                rrp = 240
                p1 = 12 : h1 = 5 : h2 = 13
                baip = rnd.Next(2, 4)
                h3 = 3 * baip : h4 = 4 * baip : a3 = 5 * baip
                xxp = rnd.Next(1, 3) * 12
            Case 2
                rrp = 240
                p1 = 12 : h1 = 5 : h2 = 13
                baip = 2
                h3 = 4 * baip : h4 = 3 * baip : a3 = 5 * baip
                xxp = rnd.Next(1, 3) * 12
            Case 3
                rrp = 264
                p1 = 24 : h1 = 7 : h2 = 25
                baip = rnd.Next(4, 7)
                h3 = 3 * baip : h4 = 4 * baip : a3 = 5 * baip
                xxp = 24
            Case 4
                rrp = 210
                p1 = 21 : h1 = 20 : h2 = 29
                baip = 3
                h3 = 3 * baip : h4 = 4 * baip : a3 = 5 * baip
                xxp = 21
            Case 5
                rrp = 252
                p1 = 21 : h1 = 20 : h2 = 29
                baip = rnd.Next(3, 5)
                h3 = 4 * baip : h4 = 3 * baip : a3 = 5 * baip
                xxp = 21
            Case 6
                rrp = 240
                p1 = 15 : h1 = 8 : h2 = 17
                baip = rnd.Next(2, 5)
                h3 = 3 * baip : h4 = 4 * baip : a3 = 5 * baip
                xxp = rnd.Next(1, 3) * 15
            Case 7
                rrp = 240
                p1 = 15 : h1 = 8 : h2 = 17
                baip = rnd.Next(2, 3)
                h3 = 4 * baip : h4 = 3 * baip : a3 = 5 * baip
                xxp = rnd.Next(1, 3) * 15
        End Select
        ' Pixel sizes are rrp/p1 times a triple member and centimetre sizes are xxp/p1 times one.
        ' Example, branch 0 with xxp 8: rr2p 150, hhp 150, hh2p 200, upper radius 6, lower height
        ' 6, upper height 8, both slants 10.
        rr2p = rrp / p1 * h3
        hhp = rrp / p1 * h1
        hh2p = rrp / p1 * h4
        xx2p = xxp / p1 * h3

        xxhp = xxp / p1 * h1
        xxh2p = xxp / p1 * h4
        xyp = xxp / p1 * h2
        yyp = xxp / p1 * a3

        ' Locals that take the field names; the labels and answers below read these.
        Dim pr1, pr2, pr3, pr4, pr5, pr6, pr7 As Integer
        Dim pa1, pa2, pa3 As Integer

        pr1 = rrp
        pr2 = rr2p
        pr3 = xxp
        pr4 = hhp
        pr5 = xxhp
        pr6 = xxh2p
        pr7 = xyp
        pa1 = hh2p
        pa2 = yyp
        pa3 = xx2p

        cx = 300
        cy = 300
        cz = 300
        ' Vertices: 1 upper apex, 2 upper rim, 3 lower rim, 4 lower apex, 5 the shared base centre
        ' on the axis.
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp / 2 - hh2p / 2

        kx(2) = cx + rr2p
        ky(2) = cy
        kz(2) = cz - hhp / 2 + hh2p / 2

        kx(3) = cx + rrp
        ky(3) = cy
        kz(3) = cz - hhp / 2 + hh2p / 2

        kx(4) = cx
        ky(4) = cy
        kz(4) = cz + hhp / 2 + hh2p / 2

        kx(5) = cx
        ky(5) = cy
        kz(5) = cz - hhp / 2 + hh2p / 2

        a1p = -90
        a2p = a1p
        For i = 1 To 5
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, xed(1), yed(1), xed(2), yed(2))
        g.DrawLine(pen2b, xed(2), yed(2), xed(3), yed(3))

        g.DrawLine(pen1b, xed(3), yed(3), xed(5), yed(5))
        g.DrawLine(pen2b, xed(3), yed(3), xed(4), yed(4))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        rkaku3(xed(2), yed(2), xed(5), yed(5), xed(1), yed(1))


        ' Labels give both heights along the axis, both slants, the lower radius and the upper
        ' radius.
        senho(xed(1), yed(1), xed(5), yed(5), 2, pr6.ToString, 1)
        senho(xed(1), yed(1), xed(2), yed(2), 1, pa2.ToString, 1)
        senho(xed(3), yed(3), xed(5), yed(5), 1, pr3.ToString, 1)
        senho(xed(4), yed(4), xed(3), yed(3), 2, pr7.ToString, 1)
        senho(xed(4), yed(4), xed(5), yed(5), 1, pr5.ToString, 1)
        senho(xed(2), yed(2), xed(5), yed(5), 2, pa3.ToString, 1)
        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()
        Dim okp1, okp11 As Integer
        ' Surface area over π is upper side r·l plus lower side R·L plus the exposed ring R² − r².
        ' Example: 60 + 80 + 64 − 36 = 168.
        okp1 = pa2 * pa3 + pr7 * pr3 + pr3 * pr3 - pa3 * pa3
        monkota(7) = okp1
        ' Three times the volume over π is R²·H + r²·h. Example: 384 + 288 = 672, stored as 224
        ' with denominator 1.
        okp11 = pr3 * pr3 * pr5 + pa3 * pa3 * pr6
        If okp11 Mod 3 = 0 Then
            monkota(8) = okp11 / 3
            monkota(9) = 1
        Else
            monkota(8) = okp11
            monkota(9) = 3
        End If
    End Sub
    ''' <summary>
    ''' Redraws problem 3's flat figure from the stored fields, without new values and without
    ''' touching monkota.
    ''' </summary>
    Public Sub nagasa3()
        Dim xed(10), yed(10), zed(10) As Integer
        Dim zer(3) As Integer
        Dim p1, h1, h2, h3, h4, a3 As Integer
        Dim p3, p4, p5, p6 As Integer
        Dim a1p As Integer
        p3 = rrp
        p4 = rr2p
        p1 = xxp
        h1 = hhp
        h2 = xxhp
        h3 = xyp
        h4 = xxh2p
        a3 = hh2p
        p5 = yyp
        p6 = xx2p

        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp / 2 - hh2p / 2

        kx(2) = cx + rr2p
        ky(2) = cy
        kz(2) = cz - hhp / 2 + hh2p / 2

        kx(3) = cx + rrp
        ky(3) = cy
        kz(3) = cz - hhp / 2 + hh2p / 2

        kx(4) = cx
        ky(4) = cy
        kz(4) = cz + hhp / 2 + hh2p / 2

        kx(5) = cx
        ky(5) = cy
        kz(5) = cz - hhp / 2 + hh2p / 2

        a1p = -90
        a2p = a1p
        For i = 1 To 5
            zer = xturn(cx, cy, cz, kx(i), ky(i), kz(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, xed(1), yed(1), xed(2), yed(2))
        g.DrawLine(pen2b, xed(2), yed(2), xed(3), yed(3))

        g.DrawLine(pen1b, xed(3), yed(3), xed(5), yed(5))
        g.DrawLine(pen2b, xed(3), yed(3), xed(4), yed(4))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        rkaku3(xed(2), yed(2), xed(5), yed(5), xed(1), yed(1))


        senho(xed(1), yed(1), xed(5), yed(5), 2, h4.ToString, 1)
        senho(xed(1), yed(1), xed(2), yed(2), 1, p5.ToString, 1)
        senho(xed(3), yed(3), xed(5), yed(5), 1, p1.ToString, 1)
        senho(xed(4), yed(4), xed(3), yed(3), 2, h3.ToString, 1)
        senho(xed(4), yed(4), xed(5), yed(5), 1, h2.ToString, 1)

        senho(xed(2), yed(2), xed(5), yed(5), 2, p6.ToString, 1)
        PictureBox1.Image = img
    End Sub


    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        mon6()
    End Sub
    ''' <summary>
    ''' Builds problem 6: a small hemisphere of radius rr2p on a large one of radius rrp, with a
    ''' flat ring between their rims. Answers go to monkota(15..17).
    ''' </summary>
    Public Sub mon6()
        monnum = 6
        Dim xed(40), yed(40), zed(40) As Integer
        Dim zer(3) As Integer
        Dim a1, a2 As Integer
        Dim a1p As Integer

        cx = 300
        cy = 300
        cz = 300


        ' Radii are 160–200 and 80–130 pixels in steps of 10; the cm values are a tenth of that,
        ' 16–20 and 8–13, so the small radius is always the smaller.
        rrp = 160 + rnd.Next(0, 5) * 10
        rr2p = 80 + rnd.Next(0, 6) * 10
        xxp = rrp / 10
        xx2p = rr2p / 10

        kxs(1) = cx
        kys(1) = cy
        kzs(1) = cz - rrp / 2 - rr2p / 2

        ' Points 2–19 lie on the small quarter circle from 5° to 90°, centred on the axis at the
        ' equator level cz − rrp/2 + rr2p/2.
        For i = 1 To 18
            kxs(i + 1) = cx + rr2p * Math.Sin(i * 5 / 180 * Math.PI)
            kys(i + 1) = cy
            kzs(i + 1) = cz - rr2p * Math.Cos(i * 5 / 180 * Math.PI) - rrp / 2 + rr2p / 2
        Next
        kxs(19) = cx + rr2p
        kys(19) = cy
        kzs(19) = cz - rrp / 2 + rr2p / 2
        kxs(20) = cx + rrp
        kys(20) = cy
        kzs(20) = cz - rrp / 2 + rr2p / 2

        ' Points 20–38 lie on the large arc from 90° to 180°: from the large rim at the equator
        ' down to the bottom of the axis.
        For i = 0 To 18
            kxs(i + 20) = cx + rrp * Math.Sin((i * 5 + 90) / 180 * Math.PI)
            kys(i + 20) = cy
            kzs(i + 20) = cz - rrp * Math.Cos((i * 5 + 90) / 180 * Math.PI) - rrp / 2 + rr2p / 2
        Next

        ' Point 38 repeats the lowest arc point; point 39 is the centre of the equator on the
        ' axis.
        kxs(38) = cx
        kys(38) = cy
        kzs(38) = cz + rrp / 2 + rr2p / 2

        kxs(39) = cx
        kys(39) = cy
        kzs(39) = cz - rrp / 2 + rr2p / 2

        a1p = -90

        For i = 0 To 40
            zer = xturn(cx, cy, cz, kxs(i), kys(i), kzs(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next


        a1 = xxp
        a2 = xx2p
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        For i = 1 To 37
            g.DrawLine(pen2b, xed(i), yed(i), xed(i + 1), yed(i + 1))
        Next


        g.FillEllipse(Brushes.Black, xed(39) - 4, yed(39) - 4, 8, 8)
        g.DrawLine(pen1b, xed(39), yed(39), xed(19), yed(19))
        rkaku3(xed(19), yed(19), xed(39), yed(39), xed(38), yed(38))

        ' The integer radii are passed where senho takes a String and are converted to text.
        senho(xed(1), yed(1), xed(39), yed(39), 1, a2, 1)
        senho(xed(39), yed(39), xed(38), yed(38), 1, a1, 1)
        g.DrawLine(pen2b, 300, 100, 300, 500)
        PictureBox1.Image = img
        Dim ok6, ok7 As Integer
        ' Surface area over π is ring R² − r² plus large hemisphere 2·R² plus small hemisphere
        ' 2·r². Example with R 16 and r 8: 192 + 512 + 128 = 832.
        ok6 = a1 * a1 - a2 * a2 + 2 * a1 * a1 + 2 * a2 * a2
        monkota(15) = ok6
        ' Three times the volume over π is 2·R³ + 2·r³. Example: 8192 + 1024 = 9216, which divides
        ' by 3, so 3072 is stored.
        ok7 = 2 * a1 * a1 * a1 + 2 * a2 * a2 * a2
        If ok7 Mod 3 = 0 Then
            monkota(16) = ok7 / 3
            monkota(17) = 1
        Else
            monkota(16) = ok7
            monkota(17) = 3
        End If

        Button10.Show()
        Button11.Show()
        Button12.Show()
    End Sub
    ''' <summary>
    ''' Partial sweep for problem 6, drawn in one pass from the TextBox1 angle up to ap.
    ''' </summary>
    Public Sub kaiten61zu()
        Dim xed(75, 40), yed(75, 40), zed(75, 40) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)
        Dim axw As Integer = ax

        For k = 0 To 75
            ax = 5 * k + axw
            For i = 1 To 39
                zer = zturn(cx, cy, cz, kxs(i), kys(i), kzs(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            For i = 1 To 39
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 39
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To ap / 5 Step 1

            ' Small arc in blue, ring 19→20 in black, large arc 20→38 in red; rim arcs at points
            ' 19 and 20.
            For i = 1 To 18

                g.DrawLine(pen1a, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j, 20), yed(j, 20))
            For i = 20 To 37
                g.DrawLine(pen1r, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j + 1, 19), yed(j + 1, 19))
            g.DrawLine(pen1b, xed(j, 20), yed(j, 20), xed(j + 1, 20), yed(j + 1, 20))
            ' Facet colours differ for the small arc (0–18), the ring (19) and the large arc
            ' (20–37).
            For i = 0 To 18

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, 0, i * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 19 To 19

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 20 To 37

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(30, j * 2, 0, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
        Next
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Animated version of kaiten61zu, pausing 100 ms after each slice.
    ''' </summary>
    Public Sub kaiten61()
        Dim xed(75, 40), yed(75, 40), zed(75, 40) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)
        Dim axw As Integer = ax

        For k = 0 To 75
            ax = 5 * k + axw
            For i = 1 To 39
                zer = zturn(cx, cy, cz, kxs(i), kys(i), kzs(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            For i = 1 To 39
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 39
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To ap / 5 Step 1

            For i = 1 To 18

                g.DrawLine(pen1a, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j, 20), yed(j, 20))
            For i = 20 To 37
                g.DrawLine(pen1r, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j + 1, 19), yed(j + 1, 19))
            g.DrawLine(pen1b, xed(j, 20), yed(j, 20), xed(j + 1, 20), yed(j + 1, 20))
            For i = 0 To 18

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, 0, i * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 19 To 19

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 20 To 37

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(30, j * 2, 0, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next

            Wait(100)
            PictureBox1.Image = img
        Next
    End Sub
    ''' <summary>
    ''' Full 360° view of problem 6's solid, 72 slices drawn at once.
    ''' </summary>
    Public Sub kaiten6()
        Dim xed(75, 40), yed(75, 40), zed(75, 40) As Integer
        Dim zer(3), zer1(3), zer2(3) As Integer
        Dim ax As Integer = Val(TextBox1.Text)
        Dim ay As Integer = Val(TextBox2.Text)
        Dim az As Integer = Val(TextBox3.Text)

        For k = 0 To 75
            ax = 5 * k
            For i = 1 To 39
                zer = zturn(cx, cy, cz, kxs(i), kys(i), kzs(i), ax)
                xed(k, i) = zer(1)
                yed(k, i) = zer(2)
                zed(k, i) = zer(3)
            Next
            For i = 1 To 39
                zer1 = xturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), ay)
                xed(k, i) = zer1(1)
                yed(k, i) = zer1(2)
                zed(k, i) = zer1(3)
            Next
            For i = 1 To 39
                zer2 = yturn(cx, cy, cz, xed(k, i), yed(k, i), zed(k, i), az)
                xed(k, i) = zer2(1)
                yed(k, i) = zer2(2)
                zed(k, i) = zer2(3)
            Next
        Next

        Dim point1(3) As Point
        '  点の座標を指定する
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To 71

            For i = 1 To 18

                g.DrawLine(pen1a, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j, 20), yed(j, 20))
            For i = 20 To 37
                g.DrawLine(pen1r, xed(j, i), yed(j, i), xed(j, i + 1), yed(j, i + 1))
            Next
            g.DrawLine(pen1b, xed(j, 19), yed(j, 19), xed(j + 1, 19), yed(j + 1, 19))
            g.DrawLine(pen1b, xed(j, 20), yed(j, 20), xed(j + 1, 20), yed(j + 1, 20))
            For i = 0 To 18

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, 0, i * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 19 To 19

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(50, i * 2, j * 2, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next
            For i = 20 To 37

                point1(0).X = xed(j, i)
                point1(0).Y = yed(j, i)
                point1(1).X = xed(j, 1 + i)
                point1(1).Y = yed(j, 1 + i)
                point1(2).X = xed(j + 1, 1 + i)
                point1(2).Y = yed(j + 1, 1 + i)
                point1(3).X = xed(j + 1, i)
                point1(3).Y = yed(j + 1, i)
                Dim b1 As New SolidBrush(Color.FromArgb(30, j * 2, 0, 100))
                g.FillPolygon(b1, point1, Drawing2D.FillMode.Winding)
                b1.Dispose()
            Next

        Next



        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Redraws problem 6's flat figure from rrp, rr2p, xxp and xx2p, without touching monkota.
    ''' </summary>
    Public Sub nagasa6()
        Dim xed(40), yed(40), zed(40) As Integer
        Dim zer(3) As Integer

        Dim a1, a2 As Integer
        Dim a1p As Integer
        cx = 300
        cy = 300
        cz = 300
        kxs(1) = cx
        kys(1) = cy
        kzs(1) = cz - rrp / 2 - rr2p / 2

        For i = 1 To 18
            kxs(i + 1) = cx + rr2p * Math.Sin(i * 5 / 180 * Math.PI)
            kys(i + 1) = cy
            kzs(i + 1) = cz - rr2p * Math.Cos(i * 5 / 180 * Math.PI) - rrp / 2 + rr2p / 2
        Next
        kxs(19) = cx + rr2p
        kys(19) = cy
        kzs(19) = cz - rrp / 2 + rr2p / 2
        kxs(20) = cx + rrp
        kys(20) = cy
        kzs(20) = cz - rrp / 2 + rr2p / 2

        For i = 0 To 18
            kxs(i + 20) = cx + rrp * Math.Sin((i * 5 + 90) / 180 * Math.PI)
            kys(i + 20) = cy
            kzs(i + 20) = cz - rrp * Math.Cos((i * 5 + 90) / 180 * Math.PI) - rrp / 2 + rr2p / 2
        Next

        kxs(38) = cx
        kys(38) = cy
        kzs(38) = cz + rrp / 2 + rr2p / 2

        kxs(39) = cx
        kys(39) = cy
        kzs(39) = cz - rrp / 2 + rr2p / 2

        a1p = -90

        For i = 0 To 40
            zer = xturn(cx, cy, cz, kxs(i), kys(i), kzs(i), a1p)
            xed(i) = zer(1)
            yed(i) = zer(2)
            zed(i) = zer(3)
        Next


        a1 = xxp
        a2 = xx2p
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)

        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        For i = 1 To 37
            g.DrawLine(pen2b, xed(i), yed(i), xed(i + 1), yed(i + 1))
        Next


        g.FillEllipse(Brushes.Black, xed(39) - 4, yed(39) - 4, 8, 8)
        g.DrawLine(pen1b, xed(39), yed(39), xed(19), yed(19))
        rkaku3(xed(19), yed(19), xed(39), yed(39), xed(38), yed(38))

        senho(xed(1), yed(1), xed(39), yed(39), 1, a2, 1)
        senho(xed(39), yed(39), xed(38), yed(38), 1, a1, 1)
        g.DrawLine(pen2b, 300, 100, 300, 500)
        PictureBox1.Image = img

    End Sub
    ''' <summary>
    ''' Turns (xx, yy, zz) by an degrees about the line through (xx0, yy0) parallel to z; z is
    ''' unchanged. Results are rounded to Integers in slots 1–3, so chained turns can each shift a
    ''' point by up to half a pixel. Example: (400, 300, z) about (300, 300) at 90° gives (300, 400,
    ''' z).
    ''' </summary>
    Public Function zturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer,
                                        ByVal xx As Integer, ByVal yy As Integer, zz As Integer, ByVal an As Integer) As Integer()
        Dim xx1, yy1, zz1 As Integer
        Dim wie(3) As Integer
        xx1 = xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) - (yy - yy0) * Math.Sin(an * Math.PI / 180)
        yy1 = yy0 + (xx - xx0) * Math.Sin(an * Math.PI / 180) + (yy - yy0) * Math.Cos(an * Math.PI / 180)
        zz1 = zz

        wie(1) = xx1
        wie(2) = yy1
        wie(3) = zz1
        Return wie
    End Function
    ''' <summary>
    ''' Turns about the line through (yy0, zz0) parallel to x; x is unchanged. Example at −90°: (x,
    ''' 300, 450) becomes (x, 450, 300), which is why the problem routines use it to make height the
    ''' screen y.
    ''' </summary>
    Public Function xturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer,
                                        ByVal xx As Integer, ByVal yy As Integer, zz As Integer, ByVal an As Integer) As Integer()
        Dim xx1, yy1, zz1 As Integer
        Dim wie(3) As Integer
        yy1 = yy0 + (yy - yy0) * Math.Cos(an * Math.PI / 180) - (zz - zz0) * Math.Sin(an * Math.PI / 180)
        zz1 = zz0 + (yy - yy0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180)
        xx1 = xx
        wie(1) = xx1
        wie(2) = yy1
        wie(3) = zz1
        Return wie
    End Function
    ''' <summary>
    ''' Turns about the line through (xx0, zz0) parallel to y; y is unchanged, and a positive angle
    ''' moves +z toward +x.
    ''' </summary>
    Public Function yturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer,
                                        ByVal xx As Integer, ByVal yy As Integer, zz As Integer, ByVal an As Integer) As Integer()
        Dim xx1, yy1, zz1 As Integer
        Dim wie(3) As Integer
        xx1 = xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) + (zz - zz0) * Math.Sin(an * Math.PI / 180)
        zz1 = zz0 - (xx - xx0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180)
        yy1 = yy

        wie(1) = xx1
        wie(2) = yy1
        wie(3) = zz1
        Return wie
    End Function

    ''' <summary>
    ''' Busy-waits for waittime milliseconds while processing UI messages, so the form keeps
    ''' repainting during the animations.
    ''' </summary>
    Private Sub Wait(ByVal waittime As Long)
        Dim startTime As Long
        startTime = timeGetTime()
        ' Application.DoEvents runs pending events inside this loop, so a click or scroll during
        ' an animation is handled before the animation continues.
        Do While timeGetTime() - startTime < waittime
            Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Draws a right-angle mark at vertex (fx2, fy2): it steps 20 pixels toward each neighbour and
    ''' joins both steps to the fourth corner. Example: vertex (300,300) with neighbours (300,100)
    ''' and (500,300) gives angles −90° and 0°, corners (300,280) and (320,300), and lines to
    ''' (320,280).
    ''' </summary>
    Public Sub rkaku3(ByVal fx1 As Integer, ByVal fy1 As Integer, ByVal fx2 As Integer, ByVal fy2 As Integer, ByVal fx3 As Integer, ByVal fy3 As Integer)
        Dim p1, p2 As Integer
        Dim kakudo As Integer = 20

        ' Ray angles are kept as whole degrees, so the mark can be off by up to half a degree.
        p1 = Math.Atan2(fy1 - fy2, fx1 - fx2) * 180 / Math.PI
        p2 = Math.Atan2(fy3 - fy2, fx3 - fx2) * 180 / Math.PI
        Dim dx1 As Integer = fx2 + kakudo * Math.Cos(p1 / 180 * Math.PI)
        Dim dy1 As Integer = fy2 + kakudo * Math.Sin(p1 / 180 * Math.PI)
        Dim dx2 As Integer = fx2 + kakudo * Math.Cos(p2 / 180 * Math.PI)
        Dim dy2 As Integer = fy2 + kakudo * Math.Sin(p2 / 180 * Math.PI)
        Dim dx3 As Integer = dx1 + dx2 - fx2
        Dim dy3 As Integer = dy1 + dy2 - fy2
        g.DrawLine(pen1b, dx1, dy1, dx3, dy3)
        g.DrawLine(pen1b, dx2, dy2, dx3, dy3)

    End Sub
    ''' <summary>
    ''' Draws a dashed curve from A to B that bulges to one side, with a length label at its peak.
    ''' Side 1 offsets by (sin θ, −cos θ) from the direction θ of A→B; side 2 uses the opposite
    ''' side. sen 0 writes the bare text in the large italic font, and any other value adds "cm".
    ''' </summary>
    Public Sub senho(ByVal ax As Integer, ByVal ay As Integer, ByVal bx As Integer, ByVal by As Integer, ByVal syurui As Integer, ByVal sh As String, ByVal sen As Integer)
        npen.DashPattern = New Single() {4, 4, 4, 4}
        Dim px, py, qx, qy, qx1, qy1 As Integer
        Dim mx, my As Integer
        Dim p1, p2 As Integer
        p1 = Math.Atan2(by - ay, bx - ax) * 180 / Math.PI
        mx = ax / 2 + bx / 2
        my = ay / 2 + by / 2
        Select Case syurui
            Case 1
                ' The curve passes through A, the quarter and three-quarter points pushed 25
                ' pixels out, the midpoint pushed 32 pixels out, and B. Example: A (300,100), B
                ' (300,300), side 1 gives θ 90°, points (325,150), (332,200), (325,250) and B.
                px = (bx + 3 * ax) / 4 + 25 * Math.Cos((90 - p1) / 180 * Math.PI)
                py = (by + 3 * ay) / 4 - 25 * Math.Sin((90 - p1) / 180 * Math.PI)
                qx = (ax + 3 * bx) / 4 + 25 * Math.Cos((90 - p1) / 180 * Math.PI)
                qy = (ay + 3 * by) / 4 - 25 * Math.Sin((90 - p1) / 180 * Math.PI)
                qx1 = mx + 32 * Math.Cos((90 - p1) / 180 * Math.PI)
                qy1 = my - 32 * Math.Sin((90 - p1) / 180 * Math.PI)
                If sen = 0 Then
                    p1 = -15
                    p2 = -30

                Else
                    ' p1 and p2 are reused as text offsets: 15 pixels left per character. Example:
                    ' label "8" on side 1 starts at (332 − 20, 200 − 20) = (312, 180).
                    p1 = (sh.Length * -15) - 5
                    p2 = -20
                End If

            Case 2
                px = (bx + 3 * ax) / 4 - 25 * Math.Cos((90 - p1) / 180 * Math.PI)
                py = (by + 3 * ay) / 4 + 25 * Math.Sin((90 - p1) / 180 * Math.PI)
                qx = (ax + 3 * bx) / 4 - 25 * Math.Cos((90 - p1) / 180 * Math.PI)
                qy = (ay + 3 * by) / 4 + 25 * Math.Sin((90 - p1) / 180 * Math.PI)
                qx1 = mx - 32 * Math.Cos((90 - p1) / 180 * Math.PI)
                qy1 = my + 32 * Math.Sin((90 - p1) / 180 * Math.PI)
                If sen = 0 Then
                    p1 = -15
                    p2 = -30

                Else
                    p1 = (sh.Length * -15) + 5
                    p2 = -20

                End If

        End Select

        Dim pt0 As New Point(ax, ay)
        Dim pt1 As New Point(px, py)
        Dim pt2 As New Point(qx, qy)
        Dim pt3 As New Point(bx, by)
        Dim pt4 As New Point(qx1, qy1)
        Dim ptArray() As Point = {pt0, pt1, pt4, pt2, pt3}

        g.DrawCurve(npen, ptArray, 0.5!)
        If sen = 0 Then
            g.DrawString(sh, fnte, Brushes.Black, qx1 + p1, qy1 + p2)
        Else

            g.DrawString(sh & "cm", fnt1, Brushes.Black, qx1 + p1, qy1 + p2)

        End If

    End Sub
    ''' <summary>
    ''' Draws the fraction ue/si on the answer panel at (xx, yy), with π after it when pai is set.
    ''' Each digit counts as 18 pixels; the longer number sets the bar, and the shorter one is
    ''' centred by half the width difference.
    ''' </summary>
    Public Sub pbun(ByVal xx As Integer, ByVal yy As Integer, ByVal ue As Integer, ByVal si As Integer, ByVal pai As Boolean)
        Dim ss1 As String = ue.ToString
        Dim ss2 As String = si.ToString
        Dim ss3 As String
        Dim len1 As Integer = ss1.Length
        Dim len2 As Integer = ss2.Length
        Dim he1 As Integer = len1 * 18
        Dim he2 As Integer = len2 * 18
        If pai Then
            ss3 = "π"
        Else
            ss3 = ""

        End If
        Dim p1 As Integer
        ' Example: 2176 over 3 at (0,170) draws the bar from x 2 to 81 at y 187, the numerator at
        ' (3,153), the denominator at (30,187) and π at (77,167).
        If len1 >= len2 Then
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + he1 + 9, yy + 17)
            g3.DrawString(ss1, fnt, Brushes.Black, xx + 3, yy - 17)
            p1 = (he1 - he2) / 2
            g3.DrawString(ss2, fnt, Brushes.Black, xx + 3 + p1, yy + 17)
            g3.DrawString(ss3, fnt, Brushes.Black, xx + he1 + 5, yy - 3)

        Else
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + he2 + 9, yy + 17)
            p1 = (he2 - he1) / 2
            g3.DrawString(ss1, fnt, Brushes.Black, xx + 3 + p1, yy - 17)
            g3.DrawString(ss2, fnt, Brushes.Black, xx + 3, yy + 17)
            g3.DrawString(ss3, fnt, Brushes.Black, xx + he2 + 5, yy - 3)

        End If

    End Sub


    ''' <summary>
    ''' Setting TextBox1.Text runs its TextChanged check first. TextBox4_TextChanged keeps ap at the
    ''' last sweep in 0..355, and TextBox4 is set back to it on every change, so a box left empty or
    ''' out of range does not reach the sweep. Problems 3 and 5 share the
    ''' problem 1 sweep, which reads only profile points 1 to 4.
    ''' </summary>
    Private Sub VScrollBar1_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar1.ValueChanged
        TextBox1.Text = VScrollBar1.Value
        TextBox4.Text = ap
        ' Redraws in whichever mode was last chosen: the full view after Button11 or the partial
        ' sweep after Button10.
        Select Case monnum
            Case 1
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If

            Case 2
                If zuhyouji = True Then
                    kaiten2()
                Else
                    kaiten21zu()
                End If

            Case 3
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If

            Case 4
                If zuhyouji = True Then
                    kaiten4()
                Else
                    kaiten41zu()
                End If

            Case 5
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If

            Case 6
                If zuhyouji = True Then
                    kaiten6()
                Else
                    kaiten61zu()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Same as VScrollBar1, but the value goes to TextBox2, the tilt about x.
    ''' </summary>
    Private Sub VScrollBar2_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar2.ValueChanged
        TextBox2.Text = VScrollBar2.Value
        TextBox4.Text = ap
        Select Case monnum
            Case 1
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If

            Case 2
                If zuhyouji = True Then
                    kaiten2()
                Else
                    kaiten21zu()
                End If

            Case 3
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If

            Case 4
                If zuhyouji = True Then
                    kaiten4()
                Else
                    kaiten41zu()
                End If

            Case 5
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If
            Case 6
                If zuhyouji = True Then
                    kaiten6()
                Else
                    kaiten61zu()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same as VScrollBar1, but the value goes to TextBox3, the tilt about y.
    ''' </summary>
    Private Sub VScrollBar3_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar3.ValueChanged
        TextBox3.Text = VScrollBar3.Value
        TextBox4.Text = ap
        Select Case monnum
            Case 1
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If

            Case 2
                If zuhyouji = True Then
                    kaiten2()
                Else
                    kaiten21zu()
                End If

            Case 3
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If

            Case 4
                If zuhyouji = True Then
                    kaiten4()
                Else
                    kaiten41zu()
                End If

            Case 5
                If zuhyouji = True Then
                    kaiten1()
                Else
                    kaiten11zu()
                End If
            Case 6
                If zuhyouji = True Then
                    kaiten6()
                Else
                    kaiten61zu()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sets the sweep limit without redrawing; the next scrollbar move or button click uses the new
    ''' ap.
    ''' </summary>
    Private Sub VScrollBar4_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar4.ValueChanged

        TextBox4.Text = VScrollBar4.Value
        ' Assigning Text above has already run TextBox4_TextChanged; this line then sets ap from
        ' the same text.
        ap = CInt(TextBox4.Text)
    End Sub

    ''' <summary>
    ''' The minus key is accepted in any position, so text such as "5-" gets past here and is caught
    ''' by the TextChanged checks.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress
        ' 入力可能キー(0～9、BackSpace、-キー)以外なら、イベントをキャンセルする
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "-"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' 入力された値を整数に出来ないとき
        Dim intValue As Integer
        ' Empty text, for example after deleting every digit, also fails TryParse and shows this
        ' message. The check only warns: the text stays in the box, and the kaiten routines read
        ' it with Val, which takes it as 0.
        If Integer.TryParse(TextBox1.Text, intValue) = False Then
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，-180以上,180以下の整数値")
            Return
        End If

        ' 入力された値が数値範囲外のとき
        If intValue < -200 Or 200 < intValue Then
            ' The test accepts −200 to 200; a value outside that still stays in the box and
            ' reaches the rotations through Val.
            MessageBox.Show("入力値は-180以上,180以下")
            Return
        End If

    End Sub

    ''' <summary>
    ''' Same check as TextBox1_TextChanged, for the tilt about x.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        ' 入力された値を整数に出来ないとき
        Dim intValue As Integer
        If Integer.TryParse(TextBox2.Text, intValue) = False Then
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，-180以上,180以下の整数値")
            Return
        End If

        ' 入力された値が数値範囲外のとき
        If intValue < -200 Or 200 < intValue Then
            MessageBox.Show("入力値は-180以上,180以下")
            Return
        End If

    End Sub

    ''' <summary>
    ''' Same check as TextBox1_TextChanged, for the tilt about y.
    ''' </summary>
    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        ' 入力された値を整数に出来ないとき
        Dim intValue As Integer
        If Integer.TryParse(TextBox3.Text, intValue) = False Then
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，-180以上,180以下の整数値")
            Return
        End If

        ' 入力された値が数値範囲外のとき
        If intValue < -200 Or 200 < intValue Then
            MessageBox.Show("入力値は-180以上,180以下")
            Return
        End If

    End Sub

    ''' <summary>
    ''' ap changes only when the text is a whole number from 0 to 355; otherwise it keeps its last
    ''' accepted value.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        Dim intValue As Integer

        ' 入力された値を整数に出来ないとき
        If Integer.TryParse(TextBox4.Text, intValue) = False Then
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，0以上,355以下の整数値")
            Return
        End If

        ' 入力された値が数値範囲外のとき
        If intValue < 0 Or 355 < intValue Then
            MessageBox.Show("入力値は0以上,355以下")
            Return
        End If


        ' 実行
        ap = CInt(TextBox4.Text)
    End Sub

    ''' <summary>
    ''' Full view; zuhyouji is set first so later scrollbar moves redraw this view. Problems 3 and 5
    ''' share problem 1's routine.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        zuhyouji = True
        Select Case monnum
            Case 1
                kaiten1()
            Case 2
                kaiten2()
            Case 3
                kaiten1()
            Case 4
                kaiten4()
            Case 5
                kaiten1()
            Case 6
                kaiten6()
        End Select

    End Sub

    ''' <summary>
    ''' Runs the animation, then clears zuhyouji so later scrollbar moves redraw the partial sweep.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Select Case monnum
            Case 1
                kaiten11()
            Case 2
                kaiten21()
            Case 3
                kaiten11()
            Case 4
                kaiten41()
            Case 5
                kaiten11()
            Case 6
                kaiten61()
        End Select
        zuhyouji = False
    End Sub

    ''' <summary>
    ''' Brings back the flat figure of the current problem.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Select Case monnum
            Case 1
                nagasa1()
            Case 2
                nagasa2()
            Case 3
                nagasa3()
            Case 4
                nagasa4()
            Case 5
                nagasa5()
            Case 6
                nagasa6()
        End Select
    End Sub

    ''' <summary>
    ''' Writes both answers into PictureBox3: the surface area always as an integer times π, and the
    ''' volume as an integer when the stored denominator is 1, otherwise as a fraction through pbun.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        g3.FillRectangle(Brushes.White, 0, 0, PictureBox3.Width, PictureBox3.Height)
        Select Case monnum
            Case 1
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)

                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)

                g3.DrawString(monkota(1).ToString & "π", fnt, Brushes.Black, 20, 50)
                If monkota(3) = 1 Then
                    g3.DrawString(monkota(2).ToString & "π", fnt, Brushes.Black, 20, 170)
                Else
                    pbun(0, 170, monkota(2), monkota(3), True)
                End If
            Case 2
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)

                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(4).ToString & "π", fnt, Brushes.Black, 20, 50)
                If monkota(6) = 1 Then
                    g3.DrawString(monkota(5).ToString & "π", fnt, Brushes.Black, 20, 170)
                Else
                    pbun(0, 170, monkota(5), monkota(6), True)
                End If
            Case 3
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)

                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(7).ToString & "π", fnt, Brushes.Black, 20, 50)
                If monkota(9) = 1 Then
                    g3.DrawString(monkota(8).ToString & "π", fnt, Brushes.Black, 20, 170)
                Else
                    pbun(0, 170, monkota(8), monkota(9), True)
                End If

            Case 4
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)

                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(10).ToString & "π", fnt, Brushes.Black, 20, 50)
                If monkota(12) = 1 Then
                    g3.DrawString(monkota(11).ToString & "π", fnt, Brushes.Black, 20, 170)
                Else
                    pbun(0, 170, monkota(11), monkota(12), True)
                End If
            Case 5
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)

                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                ' Problem 5 has no denominator slot because its volume r²·h is always a whole
                ' number.
                g3.DrawString(monkota(13).ToString & "π", fnt, Brushes.Black, 20, 50)
                g3.DrawString(monkota(14).ToString & "π", fnt, Brushes.Black, 20, 170)
            Case 6
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)

                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(15).ToString & "π", fnt, Brushes.Black, 20, 50)
                If monkota(17) = 1 Then
                    g3.DrawString(monkota(16).ToString & "π", fnt, Brushes.Black, 20, 170)
                Else
                    pbun(0, 170, monkota(16), monkota(17), True)
                End If
        End Select
        PictureBox3.Image = img3
    End Sub
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Builds a six-problem worksheet: each problem routine redraws img and overwrites its answer
    ''' slots, so each figure is copied to canvas right after its routine runs. Columns sit at x 150
    ''' and 800, rows at offsets 0, 645 and 1290.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Form52.Show()
        gc.FillRectangle(Brushes.White, 0, 0, 1300, 1935)
        Dim ss As String = "下図の問題に答えなさい。"
        gc.DrawString(ss, fnt, Brushes.Black, 0, 0)
        Dim tetax As Integer = 0
        ' Each call also sets monnum, so after this method the form's buttons act on problem 6.
        mon1()
        gc.DrawImage(img, 150, 100 + tetax, 480, 480)
        mon2()
        gc.DrawImage(img, 800, 100 + tetax, 480, 480)
        ss = "(1)"
        gc.DrawString(ss, fnt, Brushes.Black, 50, 50 + tetax)
        ss = "表面積" & "　　　　　　" & "体積"
        gc.DrawString(ss, fnts, Brushes.Black, 150, 565 + tetax)

        ss = "(2)"
        gc.DrawString(ss, fnt, Brushes.Black, 700, 50 + tetax)
        ss = "表面積" & "　　　　　　" & "体積"
        gc.DrawString(ss, fnts, Brushes.Black, 800, 565 + tetax)
        tetax = 645
        mon3()
        gc.DrawImage(img, 150, 100 + tetax, 480, 480)
        mon4()
        gc.DrawImage(img, 800, 100 + tetax, 480, 480)
        ss = "(3)"
        gc.DrawString(ss, fnt, Brushes.Black, 50, 50 + tetax)
        ss = "表面積" & "　　　　　　" & "体積"
        gc.DrawString(ss, fnts, Brushes.Black, 150, 565 + tetax)

        ss = "(4)"
        gc.DrawString(ss, fnt, Brushes.Black, 700, 50 + tetax)
        ss = "表面積" & "　　　　　　" & "体積"
        gc.DrawString(ss, fnts, Brushes.Black, 800, 565 + tetax)

        tetax = 1290
        mon5()
        gc.DrawImage(img, 150, 100 + tetax, 480, 480)
        mon6()
        gc.DrawImage(img, 800, 100 + tetax, 480, 480)

        ss = "(5)"
        gc.DrawString(ss, fnt, Brushes.Black, 50, 50 + tetax)
        ss = "表面積" & "　　　　　　" & "体積"
        gc.DrawString(ss, fnts, Brushes.Black, 150, 565 + tetax)

        ss = "(6)"
        gc.DrawString(ss, fnt, Brushes.Black, 700, 50 + tetax)
        ss = "表面積" & "　　　　　　" & "体積"
        gc.DrawString(ss, fnts, Brushes.Black, 800, 565 + tetax)
        ' Form52 receives the finished canvas; the six problems' answers remain in monkota.
        Form52.PictureBox1.Image = canvas
        Form53.Show()
    End Sub

    ''' <summary>
    ''' Buttons 10–12 stay hidden until a problem exists; ap 355 makes the first partial sweep a
    ''' full circle.
    ''' </summary>
    Private Sub Form51_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Button10.Hide()
        Button11.Hide()
        Button12.Hide()
        ap = 355
        zuhyouji = True
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        PictureBox1.Image = img
    End Sub

    ''' <summary>
    ''' Closing this form also closes the other forms it opens.
    ''' </summary>
    Private Sub Form51_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        Form2.Close()
        Form52.Close()
        Form53.Close()
    End Sub

    ''' <summary>
    ''' After a yes/no prompt, copies the current figure to the clipboard.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        Dim message As String = "クリックボードにコピーしますか？"
        Dim result As DialogResult =
            MessageBox.Show(message, "",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Information)

        If result = DialogResult.Yes Then
            With Me.PictureBox1
                'クリップボードにコピー
                If .Image IsNot Nothing Then
                    ' The second argument keeps the image on the clipboard after the application
                    ' exits.
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With

            MessageBox.Show("クリックボードにコピーしました。")

        End If
    End Sub
End Class
