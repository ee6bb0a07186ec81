' Builds randomized solid-of-revolution exercises: it draws a flat figure that is spun about the
' vertical line ℓ, shows or animates the swept solid, and shows the surface area and volume as
' multiples of π. Each mon routine picks sizes, stores a pixel profile in kx/ky/kz (or
' kxs/kys/kzs) and the centimetre lengths in shared fields, draws into img using xturn at -90
' degrees with senho and rkaku3, and writes its answers into monkota. monnum records which of the
' six types is current, and the answer, relabel, sweep and scroll-bar handlers act only on that
' shared state, so they work on whichever mon routine ran last. The sweep routines turn the
' profile about the axis in 5-degree steps with zturn, tilt every frame with xturn and yturn by
' the angles in TextBox2 and TextBox3, and fill quadrilaterals between neighbouring frames.
' Button8 runs all six generators in turn and pastes each picture onto canvas for another form.
Imports System.Drawing.Drawing2D
Public Class Form41
    ''' <summary>
    ''' Worksheet bitmap that Button8 fills with all six problems in a two-column grid. Each picture
    ''' is 480 pixels high, at y 100, 745 and 1390, so the last row ends at 1870 inside the
    ''' 1935-pixel height. It is Public and is handed to Form42's picture box.
    ''' </summary>
    Public canvas As New Bitmap(1300, 1935)
    Public gc As Graphics = Graphics.FromImage(canvas)
    ''' <summary>
    ''' Main 600x600 drawing surface shared by every mon, nagasa and sweep routine. The axis ℓ is
    ''' always drawn at x = 300, and each routine reassigns PictureBox1.Image after painting so the
    ''' box shows the new contents.
    ''' </summary>
    Dim img As New Bitmap(600, 600)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim img2 As New Bitmap(600, 600)
    Dim g2 As Graphics = Graphics.FromImage(img2)
    ''' <summary>
    ''' Answer panel shown in PictureBox3. The mon routines blank its top 180x243 area so the
    ''' previous problem's answer disappears, and Button7 and pbun write the new answer into it.
    ''' </summary>
    Dim img3 As New Bitmap(180, 320)
    Dim g3 As Graphics = Graphics.FromImage(img3)

    ''' <summary>
    ''' fnt is used for headings and answer digits, fnts for the caption under the figure, fntt for
    ''' the small superscript 2 and 3 after "cm", fnt1 for length labels ending in "cm", and fnte
    ''' (italic) for labels when senho is called with sen = 0.
    ''' </summary>
    Dim fnts As System.Drawing.Font = New System.Drawing.Font("ＭＳ 明朝", 16)
    Dim fnt As System.Drawing.Font = New System.Drawing.Font("ＭＳ 明朝", 24)
    Dim fntc As System.Drawing.Font = New System.Drawing.Font("Times New Roman", 26)
    Dim fntcc As System.Drawing.Font = New System.Drawing.Font("Times New Roman", 26, System.Drawing.FontStyle.Italic)
    Dim fnt1 As System.Drawing.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20)
    Dim fntt As System.Drawing.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12)
    Dim fnte As System.Drawing.Font = New System.Drawing.Font("Times New Roman", 32, System.Drawing.FontStyle.Italic)
    ''' <summary>
    ''' pen2b draws outlines and the axis, pen1b draws thin edges and right-angle marks, and pen1a
    ''' (blue) and pen1r (red) mark two profile edges in the sweep views. hpen gets a dash pattern
    ''' in mon5 and nagasa5, and npen gets one inside senho, so both start solid until those
    ''' routines run.
    ''' </summary>
    Dim pen1b As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
    Dim pen1a As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Blue, 1)
    Dim pen2b As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 2)
    Dim pen3b As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 3)
    Dim pen4b As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 4)
    Dim hpen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
    Dim npen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
    Dim pen1r As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Red, 1)
    ''' <summary>
    ''' One Random instance serves every generator, so successive clicks keep drawing new values
    ''' from the same sequence instead of reseeding.
    ''' </summary>
    Dim rnd As System.Random = New Random()
    ''' <summary>
    ''' Answer coefficients of π, stored by the generators. Index 1/2 hold surface/volume for type
    ''' 1, 3/4 for type 2, 5/6 for type 3, 7/8 for type 4 with 9 as the volume denominator, 10/11
    ''' for type 5, and 12/13 for type 6 with 14 as the volume denominator. Button7 reads them by
    ''' monnum.
    ''' </summary>
    Public monkota(15) As Integer
    ''' <summary>
    ''' Current problem type, 1 to 6, set at the start of each mon routine. It stays 0 until the
    ''' first problem is made, and in that case every Select Case on it matches nothing.
    ''' </summary>
    Public monnum As Integer
    Public pr1 As Integer
    Public pr2 As Integer
    Public pr3 As Integer
    Public pr4 As Integer
    Public pa1, pa2, pa3 As Integer
    ''' <summary>
    ''' Profile points of the polygon types, indexed from 1 (5 points for type 5, 4 for the others).
    ''' x holds the distance from the axis and z the position along it, while y stays at cy, so the
    ''' profile lies in the plane that xturn at -90 degrees turns flat to the screen.
    ''' </summary>
    Public kx(10), ky(10), kz(10) As Integer
    ''' <summary>
    ''' Shared sizes. rrp is the drawn radius in pixels, hhp the half-height in pixels (for type 6
    ''' the upper height, with hhp2 the lower one), xxp the radius in cm, and xxhp, xxh2p, xx2p, yyp
    ''' and xyp the other cm labels. ap is the sweep limit in degrees, and baip and bai2p are the
    ''' random scale steps.
    ''' </summary>
    Public rrp, rr2p, hhp, hhp2, a1p, a3p, a2p, ap, baip, bai2p, xxp, xx2p, yyp, xyp, xxhp, xxh2p As Integer
    ''' <summary>
    ''' Centre of every rotation. It is set to 300 in each mon routine, so the axis passes through
    ''' the middle of the 600x600 img.
    ''' </summary>
    Public cx, cy, cz As Integer
    ''' <summary>
    ''' Profile of the semicircle for type 4: 37 points at 5-degree steps, indices 0 to 36.
    ''' </summary>
    Public kxs(36), kys(36), kzs(36) As Integer
    ''' <summary>
    ''' True selects the full 360-degree solid when a scroll bar redraws, and False selects the
    ''' sweep cut off at ap. Load and Button11 set it to True, and Button10 sets it to False.
    ''' </summary>
    Dim zuhyouji As Boolean
    ''' <summary>
    ''' Millisecond counter from winmm, used only by Wait to time animation steps.
    ''' </summary>
    Declare Function timeGetTime Lib "winmm.dll" () As UInteger

    ''' <summary>
    ''' Buttons 1 to 6 each generate a fresh problem of the matching type. The click replaces img,
    ''' the shared sizes, monnum and that type's answers, while other types' monkota entries keep
    ''' their old values.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        mon1()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        mon2()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        mon3()
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        mon4()
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        mon5()
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        mon6()
    End Sub
    ''' <summary>
    ''' Shows the answer for the current problem in PictureBox3. Every case uses the same layout:
    ''' "surface area" at the top with its value at (20, 50), and "volume" below it with its value
    ''' at (20, 170). "cm" followed by a small 2 or 3 stands in for the squared and cubed unit.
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
                g3.DrawString(monkota(1).ToString + "π", fnt, Brushes.Black, 20, 50)
                g3.DrawString(monkota(2).ToString + "π", fnt, Brushes.Black, 20, 170)
            Case 2
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(3).ToString + "π", fnt, Brushes.Black, 20, 50)
                g3.DrawString(monkota(4).ToString + "π", fnt, Brushes.Black, 20, 170)
            Case 3
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(5).ToString + "π", fnt, Brushes.Black, 20, 50)
                g3.DrawString(monkota(6).ToString + "π", fnt, Brushes.Black, 20, 170)
            Case 4
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(7).ToString + "π", fnt, Brushes.Black, 20, 50)
                ' Type 4 stores a whole volume with denominator 1 when 4r³ divides by 3, and
                ' otherwise the numerator over 3. A denominator of 1 is printed as plain text, and
                ' anything else goes to pbun, which draws a stacked fraction.
                If monkota(9) = 1 Then
                    g3.DrawString(monkota(8).ToString + "π", fnt, Brushes.Black, 20, 170)
                Else
                    pbun(20, 170, monkota(8), monkota(9), True)
                End If
            Case 5
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(10).ToString + "π", fnt, Brushes.Black, 20, 50)
                g3.DrawString(monkota(11).ToString + "π", fnt, Brushes.Black, 20, 170)
            Case 6
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(12).ToString + "π", fnt, Brushes.Black, 20, 50)
                ' Same rule as type 4: monkota(14) is 1 for a whole volume and 3 for a fraction.
                If monkota(14) = 1 Then
                    g3.DrawString(monkota(13).ToString + "π", fnt, Brushes.Black, 20, 170)
                Else
                    pbun(20, 170, monkota(13), monkota(14), True)
                End If
        End Select

        ' Reassigning the image is what makes the box show the text just drawn into img3.
        PictureBox3.Image = img3
    End Sub
    ''' <summary>
    ''' Generates type 6: a triangle with two vertices on the axis and the third out at radius rrp.
    ''' Spinning it gives two cones joined at their bases. The upper and lower parts are two right
    ''' triangles that share the radius leg, each a Pythagorean triple, so every labelled length is
    ''' a whole number.
    ''' </summary>
    Sub mon6()
        monnum = 6
        Dim bunshi As Integer
        Dim nkx(10), nky(10), nkz(10) As Integer
        Dim i, ix, ix2, iy, iy2, iz, an As Integer
        Dim x1, y1, x, y, z As Integer
        Dim zkx(3) As Integer
        ' mk is 0 to 22, and it picks one of ten triple pairs. Ranges give some pairs more weight:
        ' for example 0 to 3 has 4 chances in 23 and 13 has 1. Cases 14 and 16 set identical
        ' values.
        Dim mk As Integer = rnd.Next(0, 23)
        If mk >= 0 And mk <= 3 Then
            rrp = 192
            ' Multiplying the random step by ix makes every derived length below (xxp*ix2/ix and
            ' so on) a whole number of centimetres.
            xxp = rnd.Next(1, 5) * 12
            ix = 12
            ix2 = 16
            iy = 9
            iy2 = 20
            iz = 15
        ElseIf mk >= 4 And mk <= 7 Then
            rrp = 204
            xxp = rnd.Next(1, 5) * 12
            ix = 12
            ix2 = 5
            iy = 16
            iy2 = 13
            iz = 20
        ElseIf mk >= 8 And mk <= 12 Then
            rrp = 204
            xxp = rnd.Next(1, 6) * 12
            ix = 12
            ix2 = 5
            iy = 9
            iy2 = 13
            iz = 15
        ElseIf mk = 13 Then
            rrp = 192
            xxp = 24
            ix = 24
            ix2 = 7
            iy = 32
            iy2 = 25
            iz = 40
        ElseIf mk = 14 Then
            rrp = 200
            xxp = 20
            ix = 20
            ix2 = 21
            iy = 15
            iy2 = 29
            iz = 25
        ElseIf mk = 15 Then
            rrp = 168
            xxp = 21
            ix = 21
            ix2 = 20
            iy = 28
            iy2 = 29
            iz = 35
        ElseIf mk = 16 Then
            rrp = 200
            xxp = 20
            ix = 20
            ix2 = 21
            iy = 15
            iy2 = 29
            iz = 25
        ElseIf mk >= 17 And mk <= 19 Then
            rrp = 96
            xxp = rnd.Next(1, 4) * 8
            ix = 8
            ix2 = 15
            iy = 6
            iy2 = 17
            iz = 10
        ElseIf mk >= 20 And mk <= 21 Then
            rrp = 210
            xxp = rnd.Next(1, 3) * 15
            ix = 15
            ix2 = 8
            iy = 20
            iy2 = 17
            iz = 25
        ElseIf mk = 22 Then
            rrp = 264
            xxp = 24
            ix = 24
            ix2 = 10
            iy = 7
            iy2 = 26
            iz = 25
        End If
        ' Pixel heights and cm labels are scaled by the same ratios, so the drawing is to scale.
        ' For mk 0 to 3: hhp = 192*16/12 = 256 and hhp2 = 192*9/12 = 144 (256 + 144 = 400 pixels,
        ' which exactly fills the axis line from 100 to 500). With xxp = 24, xxhp = 32, xxh2p =
        ' 18, yyp = 40 and xyp = 30.
        hhp = rrp * ix2 / ix
        hhp2 = rrp * iy / ix
        xxhp = xxp * ix2 / ix
        xxh2p = xxp * iy / ix
        yyp = xxp * iy2 / ix
        xyp = xxp * iz / ix
        cx = 300
        cy = 300
        cz = 300
        ' Vertex 1 is the top of the axis, 3 the bottom, 2 the outer vertex and 4 the foot of the
        ' perpendicular from 2 onto the axis. So 1→4 is the upper height hhp and 4→3 is the lower
        ' height hhp2. With the numbers above, the z values are 100, 356, 500 and 356.
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp / 2 - hhp2 / 2
        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz + hhp / 2 - hhp2 / 2
        kx(3) = cx
        ky(3) = cy
        kz(3) = cz + hhp / 2 + hhp2 / 2
        kx(4) = cx
        ky(4) = cy
        kz(4) = cz + hhp / 2 - hhp2 / 2
        a2p = -90
        an = a2p
        x = xxp
        y = yyp
        x1 = xxhp
        y1 = xxh2p
        z = xyp
        ' Turning -90 degrees about the x axis maps z onto the screen y (ny = kz), while x is
        ' unchanged, so the profile appears flat with the axis vertical.
        For i = 1 To 4
            zkx = xturn(cx, cy, cz, kx(i), ky(i), kz(i), an)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        ' Blanks the answer panel so the previous problem's answer is not left showing.
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("三角形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)

        g.DrawLine(pen2b, nkx(1), nky(1), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(3), nky(3))
        g.DrawLine(pen2b, nkx(3), nky(3), nkx(2), nky(2))
        ' The radius 4→2 is drawn thin because it lies inside the figure. Only the triangle's own
        ' sides use the thick pen.
        g.DrawLine(pen1b, nkx(4), nky(4), nkx(2), nky(2))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        ' Marks the right angle at vertex 4, between the axis and the radius.
        rkaku3(nkx(1), nky(1), nkx(4), nky(4), nkx(2), nky(2))

        ' Labels, in order: upper height on 1-4, upper slant on 1-2, lower height on 4-3, radius
        ' on 4-2 (placed on the opposite side), and lower slant on 2-3.
        senho(nkx(1), nky(1), nkx(4), nky(4), 1, x1.ToString, 1)
        senho(nkx(1), nky(1), nkx(2), nky(2), 1, y.ToString, 1)
        senho(nkx(4), nky(4), nkx(3), nky(3), 1, y1.ToString, 1)
        senho(nkx(4), nky(4), nkx(2), nky(2), 2, x.ToString, 1)
        senho(nkx(2), nky(2), nkx(3), nky(3), 1, z.ToString, 1)


        PictureBox1.Image = img
        ' These buttons (animate, full solid, relabel) stay hidden from Load until the first
        ' problem exists, because they rely on the shared profile this routine just filled in.
        Button10.Show()
        Button11.Show()
        Button12.Show()
        ' The surface is the sum of the two cone sides, πr·l1 + πr·l2. With r = 24, l1 = 40 and l2
        ' = 30 that gives 1680.
        bunshi = x * y + x * z
        monkota(12) = bunshi

        ' The volume is πr²(h1 + h2)/3. With r = 24 and heights 32 and 18: 576*50 = 28800, which
        ' divides by 3, so the stored value is 9600 with denominator 1. Otherwise the raw
        ' numerator is kept with denominator 3.
        bunshi = x * x * (x1 + y1)
        If bunshi Mod 3 = 0 Then
            monkota(13) = bunshi / 3
            monkota(14) = 1
        Else
            monkota(13) = bunshi
            monkota(14) = 3
        End If
    End Sub
    ''' <summary>
    ''' Redraws the type 6 figure from the stored profile and lengths without choosing new ones. It
    ''' also blanks the answer panel. The labels are the same as in mon6.
    ''' </summary>
    Sub nagasa6()
        Dim x, z, x1, y1, z1 As Integer
        Dim nkx(4), nky(4), nkz(4) As Integer
        Dim pkx(3) As Integer

        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp / 2 - hhp2 / 2
        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz + hhp / 2 - hhp2 / 2
        kx(3) = cx
        ky(3) = cy
        kz(3) = cz + hhp / 2 + hhp2 / 2
        kx(4) = cx
        ky(4) = cy
        kz(4) = cz + hhp / 2 - hhp2 / 2
        a2p = -90
        x = a2p
        x1 = xxp
        y1 = yyp
        z1 = xxhp
        z = xxh2p
        ' Holds the lower slant xyp, printed on edge 2-3.
        Dim i0 As Integer = xyp
        For i = 1 To 4
            pkx = xturn(cx, cy, cz, kx(i), ky(i), kz(i), x)
            nkx(i) = pkx(1)
            nky(i) = pkx(2)
            nkz(i) = pkx(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("三角形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)

        g.DrawLine(pen2b, nkx(1), nky(1), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(3), nky(3))
        g.DrawLine(pen2b, nkx(3), nky(3), nkx(2), nky(2))
        g.DrawLine(pen1b, nkx(4), nky(4), nkx(2), nky(2))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        rkaku3(nkx(1), nky(1), nkx(4), nky(4), nkx(2), nky(2))

        senho(nkx(1), nky(1), nkx(4), nky(4), 1, z1.ToString, 1)
        senho(nkx(1), nky(1), nkx(2), nky(2), 1, y1.ToString, 1)
        senho(nkx(4), nky(4), nkx(3), nky(3), 1, z.ToString, 1)
        senho(nkx(4), nky(4), nkx(2), nky(2), 2, x1.ToString, 1)
        senho(nkx(2), nky(2), nkx(3), nky(3), 1, i0.ToString, 1)

        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws the type 6 double cone swept only up to ap degrees, starting from the angle in
    ''' TextBox1, after tilting by the TextBox2 and TextBox3 angles. Only vertices 1 to 3 are swept,
    ''' because vertex 4 lies on the axis and would not move.
    ''' </summary>
    Sub kaiten6zu()
        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        ' TextBox1 gives the starting turn about the axis, TextBox2 the tilt about the screen's
        ' horizontal axis, and TextBox3 the turn applied after that.
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan

        nan = 0
        Do
            ' Frame nan is turned 5*nan + gan degrees about the axis. For example, with gan = 30,
            ' frame 6 is at 60 degrees.
            zan = 5 * nan + gan
            ' The order matters. The turn about the axis must come first, while the profile still
            ' lies in its own plane, and the two viewing rotations are then applied to the result.
            For i = 1 To 3
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 3
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 3
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 73

        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim q1 As New Point
        Dim q2 As New Point
        Dim q3 As New Point
        Dim q4 As New Point
        Dim ppo() As Point = {p1, p2, p3, p4}
        Dim ppu() As Point = {q1, q2, q3, q4}

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)

        ' Strip i joins frame i-1 to frame i, so ap/5 + 1 strips cover ap + 5 degrees. With ap =
        ' 90 that is 19 strips, reaching 95 degrees. A Double loop counter is used because ap/5
        ' can be fractional, and it is converted back to an index.
        For i As Double = 1 To ap / 5 + 1 Step 1
            ' Blue marks the upper slant 1-2 and red marks the lower slant 2-3 at each frame, so
            ' the generating lines stay visible through the fill.
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 2), b(i, 2), a(i, 3), b(i, 3))
            ' p1 to p4 outline the band swept by the upper slant, and q1 to q4 the band swept by
            ' the lower slant, between the two frames.
            p1 = New Point(a(i - 1, 1), b(i - 1, 1))
            p2 = New Point(a(i - 1, 2), b(i - 1, 2))
            p3 = New Point(a(i, 2), b(i, 2))
            p4 = New Point(a(i, 1), b(i, 1))
            q1 = New Point(a(i - 1, 3), b(i - 1, 3))
            q2 = New Point(a(i - 1, 2), b(i - 1, 2))
            q3 = New Point(a(i, 2), b(i, 2))
            q4 = New Point(a(i, 3), b(i, 3))
            ' Green grows with i, up to 144 at i = 72, which stays inside the 0 to 255 range that
            ' FromArgb accepts. The upper band is drawn more opaque than the lower one (alpha 80
            ' against 30).
            Dim b1 As New SolidBrush(Color.FromArgb(80, 0, i * 2, 100))
            ppo = {p1, p2, p3, p4}
            g.FillPolygon(b1, ppo)
            Dim b2 As New SolidBrush(Color.FromArgb(30, i * 2, 0, 100))
            ppu = {q1, q2, q3, q4}
            g.FillPolygon(b2, ppu)

            PictureBox1.Image = img
            b1.Dispose()
            b2.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Same as kaiten6zu, but it pauses 100 ms per strip so the solid grows on screen. At ap = 355
    ''' that is 72 pauses, about 7 seconds.
    ''' </summary>
    Sub kaiten61()
        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan

        nan = 0
        Do
            zan = 5 * nan + gan
            For i = 1 To 3
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 3
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 3
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 73

        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim q1 As New Point
        Dim q2 As New Point
        Dim q3 As New Point
        Dim q4 As New Point
        Dim ppo() As Point = {p1, p2, p3, p4}
        Dim ppu() As Point = {q1, q2, q3, q4}

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)

        For i As Double = 1 To ap / 5 + 1 Step 1
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 2), b(i, 2), a(i, 3), b(i, 3))
            p1 = New Point(a(i - 1, 1), b(i - 1, 1))
            p2 = New Point(a(i - 1, 2), b(i - 1, 2))
            p3 = New Point(a(i, 2), b(i, 2))
            p4 = New Point(a(i, 1), b(i, 1))
            q1 = New Point(a(i - 1, 3), b(i - 1, 3))
            q2 = New Point(a(i - 1, 2), b(i - 1, 2))
            q3 = New Point(a(i, 2), b(i, 2))
            q4 = New Point(a(i, 3), b(i, 3))
            Dim b1 As New SolidBrush(Color.FromArgb(80, 0, i * 2, 100))
            ppo = {p1, p2, p3, p4}
            g.FillPolygon(b1, ppo)
            Dim b2 As New SolidBrush(Color.FromArgb(30, i * 2, 0, 100))
            ppu = {q1, q2, q3, q4}
            g.FillPolygon(b2, ppu)
            ' Wait pumps window messages, so the image assignment after it is what shows each new
            ' strip while the sweep runs.
            Wait(100)
            PictureBox1.Image = img
            b1.Dispose()
            b2.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Full type 6 double cone: all 72 strips over 360 degrees from the TextBox1 start. The picture
    ''' box is updated once at the end instead of per strip.
    ''' </summary>
    Sub kaiten6()
        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan

        nan = 0
        Do
            zan = 5 * nan + gan
            For i = 1 To 3
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 3
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 3
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 72

        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim q1 As New Point
        Dim q2 As New Point
        Dim q3 As New Point
        Dim q4 As New Point
        Dim ppo() As Point = {p1, p2, p3, p4}
        Dim ppu() As Point = {q1, q2, q3, q4}

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        ' Strips 1 to 72 use frames 0 to 72, which closes the full turn.
        For i = 1 To 72 Step 1
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 2), b(i, 2), a(i, 3), b(i, 3))
            p1 = New Point(a(i - 1, 1), b(i - 1, 1))
            p2 = New Point(a(i - 1, 2), b(i - 1, 2))
            p3 = New Point(a(i, 2), b(i, 2))
            p4 = New Point(a(i, 1), b(i, 1))
            q1 = New Point(a(i - 1, 3), b(i - 1, 3))
            q2 = New Point(a(i - 1, 2), b(i - 1, 2))
            q3 = New Point(a(i, 2), b(i, 2))
            q4 = New Point(a(i, 3), b(i, 3))
            Dim b1 As New SolidBrush(Color.FromArgb(80, 0, i * 2, 100))
            ppo = {p1, p2, p3, p4}
            g.FillPolygon(b1, ppo)
            Dim b2 As New SolidBrush(Color.FromArgb(30, i * 2, 0, 100))
            ppu = {q1, q2, q3, q4}
            g.FillPolygon(b2, ppu)
            b1.Dispose()
            b2.Dispose()
        Next
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Generates type 5: a rectangle standing off the axis by a gap. Spinning it gives a tube with
    ''' outer radius x and inner radius y. The dashed line from the axis to the inner bottom corner
    ''' shows the gap.
    ''' </summary>
    Sub mon5()
        monnum = 5
        Dim x, x1, y, y1, z, z1, an As Integer
        Dim nkx(10), nky(10), nkz(10) As Integer
        Dim zkx(3) As Integer
        Dim bunshi, bunshi2 As Integer
        hpen.DashPattern = {5, 5, 5, 5}

        ' baip is 3 to 8 and bai2p is 2 to 7. The inner radius in pixels is 20*bai2p (40 to 140)
        ' and the half-height is 20*baip (60 to 160), so the drawn outer radius is always 200.
        baip = rnd.Next(3, 9)
        rrp = 200
        bai2p = rnd.Next(2, 8)
        ' The cm values use the same ratios, with Integer rounding. For example, xxp = 20 with
        ' bai2p = 5 and baip = 4 gives xx2p = 10 and xxhp = 16. A half such as 6.5 rounds to the
        ' even 6.
        rr2p = rrp * bai2p / 10
        hhp = rrp * baip / 10
        xxp = rnd.Next(10, 30)
        xx2p = xxp * bai2p / 10
        yyp = xxp
        xxhp = xxp * baip / 5

        cx = 300
        cy = 300
        cz = 300
        ' Points 1 and 2 are the inner and outer top corners, 3 and 4 the inner and outer bottom
        ' corners, and 5 is the bottom of the axis, used only for the dashed gap line and the
        ' right-angle mark.
        kx(1) = cx + rr2p
        ky(1) = cy
        kz(1) = cz - hhp
        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz - hhp
        kx(3) = cx + rr2p
        ky(3) = cy
        kz(3) = cz + hhp
        kx(4) = cx + rrp
        ky(4) = cy
        kz(4) = cz + hhp
        kx(5) = cx
        ky(5) = cy
        kz(5) = cz + hhp

        an = -90
        x1 = rrp
        y1 = hhp
        a2p = an

        x = xxp
        y = xx2p
        z = yyp
        z1 = xxhp
        For i = 1 To 5
            zkx = xturn(cx, cy, cz, kx(i), ky(i), kz(i), an)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("長方形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)

        g.DrawLine(pen2b, nkx(1), nky(1), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(3), nky(3))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(3), nky(3))
        g.DrawLine(hpen, nkx(5), nky(5), nkx(3), nky(3))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        ' Right-angle marks at corners 3 and 1, and at the point where the gap line meets the
        ' axis.
        rkaku3(nkx(1), nky(1), nkx(3), nky(3), nkx(4), nky(4))
        rkaku3(nkx(3), nky(3), nkx(1), nky(1), nkx(2), nky(2))
        rkaku3(300, 300, nkx(5), nky(5), nkx(3), nky(3))

        ' Labels: height on the outer edge 2-4, rectangle width x - y on the top and bottom edges,
        ' and the gap y along 5-3.
        senho(nkx(2), nky(2), nkx(4), nky(4), 1, z1.ToString, 1)
        senho(nkx(1), nky(1), nkx(2), nky(2), 1, (x - y).ToString, 1)
        senho(nkx(4), nky(4), nkx(3), nky(3), 1, (x - y).ToString, 1)
        senho(nkx(5), nky(5), nkx(3), nky(3), 2, y.ToString, 1)
        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()

        ' The surface is outer wall 2πxh, plus inner wall 2πyh, plus two rings 2π(x² - y²), stored
        ' as a coefficient of π. With x = 20, y = 10 and h = 16: 2*(400 - 100 + 320 + 160) = 1560,
        ' and the volume is (400 - 100)*16 = 4800.
        bunshi = 2 * (x * x - y * y + x * z1 + y * z1)
        monkota(10) = bunshi
        bunshi2 = (x * x - y * y) * z1
        monkota(11) = bunshi2
    End Sub
    ''' <summary>
    ''' Full type 5 tube over 360 degrees. zan is 5*nan alone, so the TextBox1 start angle has no
    ''' effect here, while kaiten51zu and kaiten51 add it.
    ''' </summary>
    Sub kaiten5()
        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        nan = 0
        Do
            zan = 5 * nan
            For i = 1 To 4
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 4
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 4
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 72

        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim q1 As New Point
        Dim q2 As New Point
        Dim q3 As New Point
        Dim q4 As New Point
        Dim ppo() As Point = {p1, p2, p3, p4}
        Dim ppu() As Point = {q1, q2, q3, q4}

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For i = 1 To 72 Step 1
            ' Per frame: blue on the top edge 1-2, black on the inner edge 1-3 and outer edge 4-2,
            ' and red on the bottom edge 4-3.
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1b, a(i, 1), b(i, 1), a(i, 3), b(i, 3))
            g.DrawLine(pen1b, a(i, 4), b(i, 4), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 4), b(i, 4), a(i, 3), b(i, 3))
            ' p1 to p4 trace the outer wall swept by edge 2-4, and q1 to q4 the inner wall swept
            ' by edge 1-3, between the previous frame and this one.
            p1 = New Point(a(i - 1, 2), b(i - 1, 2))
            p2 = New Point(a(i, 2), b(i, 2))
            p3 = New Point(a(i, 4), b(i, 4))
            p4 = New Point(a(i - 1, 4), b(i - 1, 4))
            q1 = New Point(a(i - 1, 1), b(i - 1, 1))
            q2 = New Point(a(i, 1), b(i, 1))
            q3 = New Point(a(i, 3), b(i, 3))
            q4 = New Point(a(i - 1, 3), b(i - 1, 3))

            Dim b1 As New SolidBrush(Color.FromArgb(100, 0, i * 2, 100))
            Dim b2 As New SolidBrush(Color.FromArgb(100, i * 2, 0, 100))
            ppo = {p1, p2, p3, p4}
            ppu = {q1, q2, q3, q4}
            g.FillPolygon(b1, ppo)
            g.FillPolygon(b2, ppu)
            b1.Dispose()
            b2.Dispose()
        Next
        PictureBox1.Image = img

    End Sub
    ''' <summary>
    ''' Type 5 tube swept up to ap degrees from the TextBox1 start, updating the picture box after
    ''' each strip.
    ''' </summary>
    Sub kaiten51zu()
        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan
        nan = 0
        Do
            zan = 5 * nan + gan
            For i = 1 To 4
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 4
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 4
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 72

        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim q1 As New Point
        Dim q2 As New Point
        Dim q3 As New Point
        Dim q4 As New Point
        Dim ppo() As Point = {p1, p2, p3, p4}
        Dim ppu() As Point = {q1, q2, q3, q4}

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)

        ' Covers ap + 5 degrees, as in kaiten6zu.
        For i As Double = 1 To ap / 5 + 1 Step 1
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1b, a(i, 1), b(i, 1), a(i, 3), b(i, 3))
            g.DrawLine(pen1b, a(i, 4), b(i, 4), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 4), b(i, 4), a(i, 3), b(i, 3))
            p1 = New Point(a(i - 1, 2), b(i - 1, 2))
            p2 = New Point(a(i, 2), b(i, 2))
            p3 = New Point(a(i, 4), b(i, 4))
            p4 = New Point(a(i - 1, 4), b(i - 1, 4))
            q1 = New Point(a(i - 1, 1), b(i - 1, 1))
            q2 = New Point(a(i, 1), b(i, 1))
            q3 = New Point(a(i, 3), b(i, 3))
            q4 = New Point(a(i - 1, 3), b(i - 1, 3))
            Dim b1 As New SolidBrush(Color.FromArgb(100, 0, i * 2, 100))
            Dim b2 As New SolidBrush(Color.FromArgb(100, i * 2, 0, 100))

            ppo = {p1, p2, p3, p4}
            ppu = {q1, q2, q3, q4}
            g.FillPolygon(b1, ppo)
            g.FillPolygon(b2, ppu)
            PictureBox1.Image = img
            b1.Dispose()
            b2.Dispose()
        Next

    End Sub
    ''' <summary>
    ''' Animated version of kaiten51zu, with a 100 ms pause before showing each strip.
    ''' </summary>
    Sub kaiten51()
        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan
        nan = 0
        Do
            zan = 5 * nan + gan
            For i = 1 To 4
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 4
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 4
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 72

        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim q1 As New Point
        Dim q2 As New Point
        Dim q3 As New Point
        Dim q4 As New Point
        Dim ppo() As Point = {p1, p2, p3, p4}
        Dim ppu() As Point = {q1, q2, q3, q4}

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)

        For i As Double = 1 To ap / 5 + 1 Step 1
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1b, a(i, 1), b(i, 1), a(i, 3), b(i, 3))
            g.DrawLine(pen1b, a(i, 4), b(i, 4), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 4), b(i, 4), a(i, 3), b(i, 3))
            p1 = New Point(a(i - 1, 2), b(i - 1, 2))
            p2 = New Point(a(i, 2), b(i, 2))
            p3 = New Point(a(i, 4), b(i, 4))
            p4 = New Point(a(i - 1, 4), b(i - 1, 4))
            q1 = New Point(a(i - 1, 1), b(i - 1, 1))
            q2 = New Point(a(i, 1), b(i, 1))
            q3 = New Point(a(i, 3), b(i, 3))
            q4 = New Point(a(i - 1, 3), b(i - 1, 3))
            Dim b1 As New SolidBrush(Color.FromArgb(100, 0, i * 2, 100))
            Dim b2 As New SolidBrush(Color.FromArgb(100, i * 2, 0, 100))

            ppo = {p1, p2, p3, p4}
            ppu = {q1, q2, q3, q4}
            g.FillPolygon(b1, ppo)
            g.FillPolygon(b2, ppu)
            ' Wait processes pending window messages, so other handlers (scroll bars, buttons) can
            ' run and repaint img while the animation is in progress.
            Wait(100)
            PictureBox1.Image = img
            b1.Dispose()
            b2.Dispose()
        Next

    End Sub
    ''' <summary>
    ''' Redraws the type 5 figure from the stored profile and lengths, without choosing new sizes
    ''' and without touching the answer panel.
    ''' </summary>
    Sub nagasa5()

        Dim x, x1, y, y1, z, z1, an As Integer
        Dim nkx(10), nky(10), nkz(10) As Integer
        Dim zkx(3) As Integer
        hpen.DashPattern = {5, 5, 5, 5}

        an = -90
        x1 = rrp
        y1 = hhp
        a2p = an

        x = xxp
        y = xx2p
        z = yyp
        z1 = xxhp
        For i = 1 To 5
            zkx = xturn(cx, cy, cz, kx(i), ky(i), kz(i), an)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("長方形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)

        g.DrawLine(pen2b, nkx(1), nky(1), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(3), nky(3))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(3), nky(3))
        g.DrawLine(hpen, nkx(5), nky(5), nkx(3), nky(3))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        rkaku3(nkx(1), nky(1), nkx(3), nky(3), nkx(4), nky(4))
        rkaku3(nkx(3), nky(3), nkx(1), nky(1), nkx(2), nky(2))
        rkaku3(300, 300, nkx(5), nky(5), nkx(3), nky(3))

        senho(nkx(2), nky(2), nkx(4), nky(4), 1, z1.ToString, 1)
        senho(nkx(1), nky(1), nkx(2), nky(2), 1, (x - y).ToString, 1)
        senho(nkx(4), nky(4), nkx(3), nky(3), 1, (x - y).ToString, 1)
        senho(nkx(5), nky(5), nkx(3), nky(3), 2, y.ToString, 1)


        PictureBox1.Image = img

    End Sub

    ''' <summary>
    ''' Opens another form, Form2. Its contents are defined elsewhere.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Form2.Show()
    End Sub


    ''' <summary>
    ''' Full type 4 sphere. Each of 74 frames turns the 37-point semicircle 5 more degrees. For each
    ''' of the first 72 frames it draws the meridian as a curve, then fills the 36 small
    ''' quadrilaterals between it and the next meridian.
    ''' </summary>
    Sub enkaiten()
        Dim a(75, 36), b(75, 36), c(75, 36) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer

        nan = 0
        Do
            ' The starting angle from TextBox1 is not added here, unlike in enkaiten1zu and
            ' enkaiten1.
            zan = 5 * nan
            For i = 0 To 36
                rx = zturn(cx, cy, cz, kxs(i), kys(i), kzs(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 0 To 36
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 0 To 36
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 73
        Dim cv(36) As System.Drawing.Point
        Dim cv2(3) As System.Drawing.Point


        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j = 0 To 71
            For i = 0 To 36
                cv(i).X = a(j, i)
                cv(i).Y = b(j, i)
            Next
            Dim b1 As New SolidBrush(Color.FromArgb(100, 0, j * 2, 100))
            ' A cardinal curve with tension 1 through the 37 points gives a smooth outline instead
            ' of a polygon.
            g.DrawCurve(pen1a, cv, 1)

            PictureBox1.Image = img

            ' Cell m joins points m and m+1 on meridian j to the same points on meridian j+1. That
            ' is why j stops at 71 while the frames go up to 73.
            For m As Integer = 0 To 35
                cv2(0).X = a(j, m)
                cv2(0).Y = b(j, m)
                cv2(1).X = a(j, m + 1)
                cv2(1).Y = b(j, m + 1)
                cv2(2).X = a(j + 1, m + 1)
                cv2(2).Y = b(j + 1, m + 1)
                cv2(3).X = a(j + 1, m)
                cv2(3).Y = b(j + 1, m)
                g.FillPolygon(b1, cv2, FillMode.Winding)

                PictureBox1.Image = img
            Next
            b1.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Type 4 sphere swept up to ap degrees from the TextBox1 start. With ap = 90, j runs from 0 to
    ''' 18: 19 bands reaching 95 degrees.
    ''' </summary>
    Sub enkaiten1zu()
        Dim a(75, 36), b(75, 36), c(75, 36) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan

        nan = 0
        Do
            zan = 5 * nan + gan
            For i = 0 To 36
                rx = zturn(cx, cy, cz, kxs(i), kys(i), kzs(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 0 To 36
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 0 To 36
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 73
        Dim cv(36) As System.Drawing.Point
        Dim cv2(3) As System.Drawing.Point


        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j As Double = 0 To ap / 5 Step 1
            For i = 0 To 36
                cv(i).X = a(j, i)
                cv(i).Y = b(j, i)
            Next
            g.DrawCurve(pen1a, cv, 1)
            PictureBox1.Image = img

            For m As Integer = 0 To 35
                ' Alpha goes up with the latitude index (0 at m = 0, up to 175) and green goes up
                ' with the meridian (j*3, up to 213 at j = 71). Both stay inside 0 to 255 for ap ≤
                ' 355.
                Dim b1 As New SolidBrush(Color.FromArgb(m * 5, 0, j * 3, m * 5))
                cv2(0).X = a(j, m)
                cv2(0).Y = b(j, m)
                cv2(1).X = a(j, m + 1)
                cv2(1).Y = b(j, m + 1)
                cv2(2).X = a(j + 1, m + 1)
                cv2(2).Y = b(j + 1, m + 1)
                cv2(3).X = a(j + 1, m)
                cv2(3).Y = b(j + 1, m)
                g.FillPolygon(b1, cv2, FillMode.Winding)

                PictureBox1.Image = img
                b1.Dispose()
            Next

        Next
    End Sub
    ''' <summary>
    ''' Animated version of enkaiten1zu. The 100 ms pause comes after each whole meridian band, not
    ''' after each cell.
    ''' </summary>
    Sub enkaiten1()
        Dim a(75, 36), b(75, 36), c(75, 36) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan

        nan = 0
        Do
            zan = 5 * nan + gan
            For i = 0 To 36
                rx = zturn(cx, cy, cz, kxs(i), kys(i), kzs(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 0 To 36
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 0 To 36
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 73
        Dim cv(36) As System.Drawing.Point
        Dim cv2(3) As System.Drawing.Point


        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For j As Double = 0 To ap / 5 Step 1
            For i = 0 To 36
                cv(i).X = a(j, i)
                cv(i).Y = b(j, i)
            Next
            g.DrawCurve(pen1a, cv, 1)
            PictureBox1.Image = img

            For m As Integer = 0 To 35
                Dim b1 As New SolidBrush(Color.FromArgb(m * 5, 0, j * 3, m * 5))
                cv2(0).X = a(j, m)
                cv2(0).Y = b(j, m)
                cv2(1).X = a(j, m + 1)
                cv2(1).Y = b(j, m + 1)
                cv2(2).X = a(j + 1, m + 1)
                cv2(2).Y = b(j + 1, m + 1)
                cv2(3).X = a(j + 1, m)
                cv2(3).Y = b(j + 1, m)
                g.FillPolygon(b1, cv2, FillMode.Winding)
                PictureBox1.Image = img
                b1.Dispose()
            Next
            Wait(100)
        Next

    End Sub
    ''' <summary>
    ''' Redraws the type 4 semicircle from the stored kxs/kys/kzs, rrp and xxp, with the radius line
    ''' and its label.
    ''' </summary>
    Sub ennagasa()
        Dim nkx(36), nky(36), nkz(36) As Integer
        Dim y, z As Integer
        Dim zkx(3) As Integer
        z = -90

        For i = 0 To 36
            zkx = xturn(cx, cy, cz, kxs(i), kys(i), kzs(i), z)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        Dim cv2(36) As System.Drawing.Point
        For i = 0 To 36
            cv2(i).X = nkx(i)
            cv2(i).Y = nky(i)
        Next
        y = xxp

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("半円を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawCurve(pen2b, cv2, 1)
        g.FillEllipse(Brushes.Black, 296, 296, 8, 8)
        g.DrawLine(pen1b, 300, 300, (rrp + 300), 300)

        ' The Integer y is passed where senho expects a String, and it is converted implicitly.
        senho(300, 300, rrp + 300, 300, 1, y, 1)
        g.DrawLine(pen2b, 300, 100, 300, 500)

        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Generates type 4: a semicircle on the axis, which spins into a sphere. The drawn radius is
    ''' random and independent of the printed radius.
    ''' </summary>
    Sub mon4()
        monnum = 4
        Dim nkx(36), nky(36), nkz(36) As Integer
        Dim bbb2 As Integer
        Dim y, z As Integer
        Dim zkx(3) As Integer

        cx = 300
        cy = 300
        cz = 300

        ' The drawn radius is 150 to 174 pixels, so the semicircle spans at most 126 to 474 on the
        ' axis.
        rrp = 150 + rnd.Next(0, 25)

        ' Point i is at 5i degrees from the bottom of the axis. i = 0 is at (cx, cz + r), i = 18
        ' is at the right-most point (cx + r, cz), and i = 36 is at the top, giving a half circle
        ' to the right of ℓ.
        For i As Integer = 0 To 36 '37個
            kxs(i) = cx + rrp * Math.Sin(i * 5 / 180 * Math.PI)
            kys(i) = cy
            kzs(i) = cz + rrp * Math.Cos(i * 5 / 180 * Math.PI)
        Next
        '0:小数
        Select Case 1
            Case 0
                xxp = rnd.Next(1, 30)
            Case 1
                ' The selector is the constant 1, so only this branch runs. xxp is 3 times a
                ' number from 1 to 14, so it is a multiple of 3 from 3 to 42.
                xxp = rnd.Next(1, 15) * 3
        End Select
        z = -90
        For i = 0 To 36
            zkx = xturn(cx, cy, cz, kxs(i), kys(i), kzs(i), z)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        Dim cv2(36) As System.Drawing.Point
        For i = 0 To 36
            cv2(i).X = nkx(i)
            cv2(i).Y = nky(i)
        Next
        y = xxp

        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("半円を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        ' Draws the arc through the 37 turned points. The radius line below it runs from the
        ' centre dot to the right-most point.
        g.DrawCurve(pen2b, cv2, 1)
        g.FillEllipse(Brushes.Black, 296, 296, 8, 8)
        g.DrawLine(pen1b, 300, 300, (rrp + 300), 300)

        senho(300, 300, rrp + 300, 300, 1, y, 1)
        g.DrawLine(pen2b, 300, 100, 300, 500)

        PictureBox1.Image = img
        ' Surface is 4πr² and volume is 4πr³/3. With r = 6: 144, then 864/3 = 288 with denominator
        ' 1. Because r is a multiple of 3 here, 4r³ always divides by 3.
        monkota(7) = 4 * y * y
        bbb2 = 4 * y * y * y
        If bbb2 Mod 3 = 0 Then
            monkota(8) = bbb2 / 3
            monkota(9) = 1
        Else
            monkota(8) = bbb2
            monkota(9) = 3
        End If
        Button10.Show()
        Button11.Show()
        Button12.Show()
    End Sub
    ''' <summary>
    ''' Generates type 2: a right triangle with one leg on the axis, which spins into a cone.
    ''' Radius, height and slant come from a Pythagorean triple scaled by a random step, so all
    ''' three labels are whole numbers.
    ''' </summary>
    Sub mon2()
        monnum = 2
        Dim nkx(10), nky(10), nkz(10) As Integer
        ' zan is 0 to 35 and picks a triple with weights 11, 10, 6, 4, 4 and 1 out of 36: 3-4-5
        ' with radius 3k, 3-4-5 with radius 4k, 5-12-13, 8-15-17, 7-24-25, and 20-21-29.
        Dim zan As Integer = rnd.Next(0, 36)
        Dim bunshi, ns0, ns1, ns2, ns3 As Integer
        Dim x, y As Integer
        Dim zkx(3) As Integer

        If zan >= 0 And zan <= 10 Then
            ' The pixel sizes keep the same ratio as the cm lengths: 198 wide by 2*132 = 264 high
            ' is 3:4.
            rrp = 198
            hhp = 132
            xxp = rnd.Next(1, 11) * 3
            xxhp = xxp / 3 * 4
            xyp = xxp / 3 * 5

        ElseIf zan >= 11 And zan <= 20 Then
            rrp = 200
            hhp = 75
            xxp = rnd.Next(1, 10) * 4
            xxhp = xxp / 4 * 3
            xyp = xxp / 4 * 5
        ElseIf zan >= 21 And zan <= 26 Then
            rrp = 150
            hhp = 180
            xxp = rnd.Next(1, 6) * 5
            xxhp = xxp / 5 * 12
            xyp = xxp / 5 * 13
        ElseIf zan >= 27 And zan <= 30 Then
            rrp = 192
            hhp = 180
            xxp = rnd.Next(1, 4) * 8
            xxhp = xxp / 8 * 15
            xyp = xxp / 8 * 17
        ElseIf zan >= 31 And zan <= 34 Then
            rrp = 98
            hhp = 168
            xxp = rnd.Next(1, 4) * 7
            xxhp = xxp / 7 * 24
            xyp = xxp / 7 * 25

        ElseIf zan = 35 Then
            rrp = 200
            hhp = 105
            xxp = 20
            xxhp = xxp / 20 * 21
            xyp = xxp / 20 * 29
        End If
        ' yyp equals the radius, because nagasa prints yyp on the base edge 4-3.
        yyp = xxp
        cx = 300
        cy = 300
        cz = 300
        ' Points 1 and 2 are both the apex at the top of the axis. This keeps the four-point
        ' layout shared with types 1 and 3, so kaiten, kaiten1 and nagasa can treat them the same
        ' way, and edge 4-2 becomes the slant.
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp
        kx(2) = cx
        ky(2) = cy
        kz(2) = cz - hhp
        kx(3) = cx
        ky(3) = cy
        kz(3) = cz + hhp
        kx(4) = cx + rrp
        ky(4) = cy
        kz(4) = cz + hhp
        ns0 = -90
        x = rrp
        y = hhp
        a2p = ns0
        ns1 = xxp
        ns2 = xxhp
        ns3 = xyp
        For i = 1 To 4
            zkx = xturn(cx, cy, cz, kx(i), ky(i), kz(i), ns0)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("三角形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        ' With points 1 and 2 at the same spot, this line has zero length.
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(3), nky(3))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(3), nky(3))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        rkaku3(nkx(1), nky(1), nkx(3), nky(3), nkx(4), nky(4))

        ' Height on the axis edge 1-3 (placed on the far side), radius on the base 4-3, and slant
        ' on 4-2.
        senho(nkx(1), nky(1), nkx(3), nky(3), 2, ns2.ToString, 1)
        senho(nkx(4), nky(4), nkx(3), nky(3), 1, ns1.ToString, 1)
        senho(nkx(4), nky(4), nkx(2), nky(2), 2, ns3.ToString, 1)

        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()

        ' The surface is base πr² plus side πrl, so (r + l)r. The volume is r²h/3; in each case r
        ' or h is a multiple of 3, so it is exact. Example: r = 9, h = 12, l = 15 gives 216 and
        ' 324.
        bunshi = (ns1 + ns3) * ns1
        monkota(3) = bunshi
        bunshi = ((ns1 * ns1 * ns2) / 3)
        monkota(4) = bunshi
    End Sub
    ''' <summary>
    ''' Generates type 3: a right trapezoid whose top radius is r and bottom radius is 2r. Spinning
    ''' it gives a frustum, and the slanted side comes from the same triples as type 2.
    ''' </summary>
    Sub mon3()
        monnum = 3
        Dim nkx(10), nky(10), nkz(10) As Integer
        Dim zan As Integer = rnd.Next(0, 36)
        Dim bunshi, ns0, ns1, ns2, ns3 As Integer
        Dim x, y As Integer
        Dim zkx(3) As Integer

        If zan >= 0 And zan <= 10 Then
            rrp = 99
            hhp = 66
            xxp = rnd.Next(1, 11) * 3
            ' The bottom radius is always twice the top. The slant triple then uses the difference
            ' 2r - r = r as its horizontal leg, with xxhp as the height and xyp as the slant.
            yyp = xxp * 2
            xxhp = xxp / 3 * 4

            xyp = xxp / 3 * 5

        ElseIf zan >= 11 And zan <= 20 Then
            rrp = 100
            hhp = 38
            xxp = rnd.Next(1, 10) * 4
            yyp = xxp * 2
            xxhp = xxp / 4 * 3
            xyp = xxp / 4 * 5
        ElseIf zan >= 21 And zan <= 26 Then
            rrp = 100
            hhp = 120
            xxp = rnd.Next(1, 6) * 5
            yyp = xxp * 2
            xxhp = xxp / 5 * 12
            xyp = xxp / 5 * 13
        ElseIf zan >= 27 And zan <= 30 Then
            rrp = 104
            hhp = 98
            xxp = rnd.Next(1, 4) * 8
            yyp = xxp * 2
            xxhp = xxp / 8 * 15
            xyp = xxp / 8 * 17
        ElseIf zan >= 31 And zan <= 34 Then
            rrp = 98
            hhp = 168
            xxp = rnd.Next(1, 4) * 7
            yyp = xxp * 2
            xxhp = xxp / 7 * 24
            xyp = xxp / 7 * 25

        ElseIf zan = 35 Then
            rrp = 100
            hhp = 52
            xxp = 20
            yyp = xxp * 2
            xxhp = xxp / 20 * 21
            xyp = xxp / 20 * 29
        End If
        cx = 300
        cy = 300
        cz = 300
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp
        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz - hhp
        kx(3) = cx
        ky(3) = cy
        kz(3) = cz + hhp
        ' The outer bottom corner is at twice the drawn top radius, matching yyp = 2*xxp.
        kx(4) = cx + rrp * 2
        ky(4) = cy
        kz(4) = cz + hhp
        ns0 = -90
        x = rrp
        y = hhp
        a2p = ns0
        ns1 = xxp
        ns2 = xxhp
        ns3 = xyp
        For i = 1 To 4
            zkx = xturn(cx, cy, cz, kx(i), ky(i), kz(i), ns0)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("台形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(3), nky(3))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(3), nky(3))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        rkaku3(nkx(1), nky(1), nkx(3), nky(3), nkx(4), nky(4))
        rkaku3(nkx(3), nky(3), nkx(1), nky(1), nkx(2), nky(2))

        ' Labels: height on the axis edge, top radius, bottom radius, and slant, in that order.
        senho(nkx(1), nky(1), nkx(3), nky(3), 1, ns2.ToString, 1)
        senho(nkx(1), nky(1), nkx(2), nky(2), 1, ns1.ToString, 1)
        senho(nkx(4), nky(4), nkx(3), nky(3), 1, yyp.ToString, 1)
        senho(nkx(4), nky(4), nkx(2), nky(2), 2, ns3.ToString, 1)

        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()

        ' Top πr², plus bottom π(2r)², plus side π(r + 2r)l gives 5r² + 3rl. The volume πh(r² +
        ' 2r² + 4r²)/3 is 7r²h/3. Example: r = 8, h = 6, l = 10 gives 560 and 896.
        bunshi = (3 * ns1 * ns3 + 5 * (ns1 * ns1))
        monkota(5) = bunshi
        bunshi = ns1 * ns1 * ns2 * 7 / 3
        monkota(6) = bunshi
    End Sub
    ''' <summary>
    ''' Generates type 1: a rectangle with one side on the axis, which spins into a cylinder with
    ''' radius xxp and height xxhp.
    ''' </summary>
    Sub mon1()
        monnum = 1
        Dim nkx(10), nky(10), nkz(10) As Integer
        Dim bunshi, ns0, ns1, ns2 As Integer
        Dim x, y As Integer
        Dim zkx(3) As Integer

        ' baip is 5 to 15. When the rectangle would be tall, the drawn radius drops to 120, so the
        ' full height 2*hhp stays at most 360 pixels, inside the axis line from 100 to 500. With
        ' 150 it could reach 450.
        baip = rnd.Next(5, 16)
        If baip > 10 Then
            rrp = 120
        Else
            rrp = 150
        End If
        ' Example: baip = 12 gives rrp = 120 and hhp = 144, so the rectangle is 120 by 288. With
        ' xxp = 5, xxhp = 5*12/5 = 12, the same 12:5 ratio as 288:120.
        hhp = rrp * baip / 10
        xxp = rnd.Next(1, 11)
        yyp = xxp
        xxhp = xxp * baip / 5
        cx = 300
        cy = 300
        cz = 300
        ' Corners: 1 top on the axis, 2 top outer, 3 bottom on the axis, 4 bottom outer. In the
        ' example they are (300, 156), (420, 156), (300, 444) and (420, 444).
        kx(1) = cx
        ky(1) = cy
        kz(1) = cz - hhp
        kx(2) = cx + rrp
        ky(2) = cy
        kz(2) = cz - hhp
        kx(3) = cx
        ky(3) = cy
        kz(3) = cz + hhp
        kx(4) = cx + rrp
        ky(4) = cy
        kz(4) = cz + hhp
        ns0 = -90
        x = rrp
        y = hhp
        a2p = ns0
        ns1 = xxp
        ns2 = xxhp
        For i = 1 To 4
            zkx = xturn(cx, cy, cz, kx(i), ky(i), kz(i), ns0)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, 180, 243)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        g.DrawString("長方形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(3), nky(3))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(3), nky(3))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        ' Right-angle marks at bottom and top corners on the axis. In the example the first is
        ' drawn at (300, 444), with its arms reaching 20 pixels up and 20 pixels right.
        rkaku3(nkx(1), nky(1), nkx(3), nky(3), nkx(4), nky(4))

        rkaku3(nkx(3), nky(3), nkx(1), nky(1), nkx(2), nky(2))
        senho(nkx(1), nky(1), nkx(3), nky(3), 1, ns2.ToString, 1)
        senho(nkx(1), nky(1), nkx(2), nky(2), 1, ns1.ToString, 1)
        senho(nkx(4), nky(4), nkx(3), nky(3), 1, yyp.ToString, 1)

        PictureBox1.Image = img
        Button10.Show()
        Button11.Show()
        Button12.Show()

        ' The surface is two ends 2πr² plus the side 2πrh. With r = 5 and h = 12: 2*(60 + 25) =
        ' 170, and the volume is 25*12 = 300.
        bunshi = (2 * (ns1 * ns2 + ns1 * ns1))
        monkota(1) = bunshi
        bunshi = (ns1 * ns1 * ns2)
        monkota(2) = bunshi
    End Sub
    ''' <summary>
    ''' Redraws the figure for types 1 to 3 from the stored profile, and uses monnum to choose the
    ''' caption, the right-angle marks and which labels apply. It shares one layout: height xxhp on
    ''' 1-3, top radius on 1-2 for types 1 and 3, yyp on 4-3 for all, and slant on 4-2 for types 2
    ''' and 3.
    ''' </summary>
    Sub nagasa()
        Dim x, x1, y, z, an As Integer
        Dim nkx(10), nky(10), nkz(10) As Integer
        Dim zkx(3) As Integer

        an = -90
        a2p = an
        x = xxp
        x1 = yyp
        y = xxhp
        z = xyp

        For i = 1 To 4
            zkx = xturn(cx, cy, cz, kx(i), ky(i), kz(i), an)
            nkx(i) = zkx(1)
            nky(i) = zkx(2)
            nkz(i) = zkx(3)
        Next
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("回転体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        Select Case monnum
            Case 1
                g.DrawString("長方形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
            Case 2
                g.DrawString("三角形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
            Case 3
                g.DrawString("台形を直線ℓを軸として1回転してできた回転体", fnts, Brushes.Black, 0, 520)
        End Select
        g.DrawString("ℓ", fnt, Brushes.Black, 290, 70)
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(1), nky(1), nkx(3), nky(3))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(2), nky(2))
        g.DrawLine(pen2b, nkx(4), nky(4), nkx(3), nky(3))
        g.DrawLine(pen2b, 300, 100, 300, 500)

        rkaku3(nkx(1), nky(1), nkx(3), nky(3), nkx(4), nky(4))
        Select Case monnum
            Case 1
                rkaku3(nkx(3), nky(3), nkx(1), nky(1), nkx(2), nky(2))
            Case 2

            Case 3
                rkaku3(nkx(3), nky(3), nkx(1), nky(1), nkx(2), nky(2))
        End Select

        ' The height label is placed on side 2 for all three types.
        senho(nkx(1), nky(1), nkx(3), nky(3), 2, y.ToString, 1)
        Select Case monnum
            Case 1
                senho(nkx(1), nky(1), nkx(2), nky(2), 1, x.ToString, 1)
            Case 3
                senho(nkx(1), nky(1), nkx(2), nky(2), 1, x.ToString, 1)
        End Select

        senho(nkx(4), nky(4), nkx(3), nky(3), 1, x1.ToString, 1)
        Select Case monnum
            Case 2 To 3
                senho(nkx(4), nky(4), nkx(2), nky(2), 2, z.ToString, 1)
        End Select

        PictureBox1.Image = img

    End Sub
    ''' <summary>
    ''' Types 1 to 3 swept up to ap degrees from the TextBox1 start. It fills only the band swept by
    ''' edge 2-4 (the outer wall or slant), and the inner edge 1-3 stays on the axis.
    ''' </summary>
    Sub kaiten1zu()

        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan

        nan = 0
        Do
            zan = 5 * nan + gan
            For i = 1 To 4
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 4
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 4
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 72
        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim p5() As Point = {p1, p2, p3, p4}
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        ' With ap = 355 this gives 72 strips, the full turn. With ap = 0 it still draws one
        ' 5-degree strip.
        For i As Double = 1 To ap / 5 + 1 Step 1
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1b, a(i, 1), b(i, 1), a(i, 3), b(i, 3))
            g.DrawLine(pen1b, a(i, 4), b(i, 4), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 4), b(i, 4), a(i, 3), b(i, 3))
            p1 = New Point(a(i - 1, 2), b(i - 1, 2))
            p2 = New Point(a(i, 2), b(i, 2))
            p3 = New Point(a(i, 4), b(i, 4))
            p4 = New Point(a(i - 1, 4), b(i - 1, 4))
            Dim b2 As New SolidBrush(Color.FromArgb(100, 0, i * 2, 100))
            p5 = {p1, p2, p3, p4}

            g.FillPolygon(b2, p5)

            PictureBox1.Image = img
            b2.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Animated version of kaiten1zu. The 100 ms pause comes before each strip, so the first strip
    ''' appears after a delay.
    ''' </summary>
    Sub kaiten1()

        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        Dim gan As Integer = zan

        nan = 0
        Do
            zan = 5 * nan + gan
            For i = 1 To 4
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 4
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 4
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 72
        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim p5() As Point = {p1, p2, p3, p4}
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For i As Double = 1 To ap / 5 + 1 Step 1
            Wait(100)
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1b, a(i, 1), b(i, 1), a(i, 3), b(i, 3))
            g.DrawLine(pen1b, a(i, 4), b(i, 4), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 4), b(i, 4), a(i, 3), b(i, 3))
            p1 = New Point(a(i - 1, 2), b(i - 1, 2))
            p2 = New Point(a(i, 2), b(i, 2))
            p3 = New Point(a(i, 4), b(i, 4))
            p4 = New Point(a(i - 1, 4), b(i - 1, 4))
            Dim b2 As New SolidBrush(Color.FromArgb(100, 0, i * 2, 100))
            p5 = {p1, p2, p3, p4}

            g.FillPolygon(b2, p5)

            PictureBox1.Image = img
            b2.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Full solid for types 1 to 3: 72 strips over 360 degrees from angle 0. It ignores the
    ''' TextBox1 start and ap, and shows the image once at the end.
    ''' </summary>
    Sub kaiten()
        Dim a(75, 4), b(75, 4), c(75, 4) As Integer
        Dim rx(3), rz(3), ry(3) As Integer
        Dim zan As Integer = Val(TextBox1.Text)
        Dim xan As Integer = Val(TextBox2.Text)
        Dim yan As Integer = Val(TextBox3.Text)
        Dim nan As Integer
        nan = 0

        Do
            zan = 5 * nan
            For i = 1 To 4
                rx = zturn(cx, cy, cz, kx(i), ky(i), kz(i), zan)
                a(nan, i) = rx(1)
                b(nan, i) = rx(2)
                c(nan, i) = rx(3)
            Next
            For i = 1 To 4
                rz = xturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), xan)
                a(nan, i) = rz(1)
                b(nan, i) = rz(2)
                c(nan, i) = rz(3)
            Next
            For i = 1 To 4
                ry = yturn(cx, cy, cz, a(nan, i), b(nan, i), c(nan, i), yan)
                a(nan, i) = ry(1)
                b(nan, i) = ry(2)
                c(nan, i) = ry(3)
            Next
            nan = nan + 1
        Loop Until nan > 72


        Dim p1 As New Point
        Dim p2 As New Point
        Dim p3 As New Point
        Dim p4 As New Point
        Dim p5() As Point = {p1, p2, p3, p4}

        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        For i = 1 To 72 Step 1
            g.DrawLine(pen1a, a(i, 1), b(i, 1), a(i, 2), b(i, 2))
            g.DrawLine(pen1b, a(i, 1), b(i, 1), a(i, 3), b(i, 3))
            g.DrawLine(pen1b, a(i, 4), b(i, 4), a(i, 2), b(i, 2))
            g.DrawLine(pen1r, a(i, 4), b(i, 4), a(i, 3), b(i, 3))
            p1 = New Point(a(i - 1, 2), b(i - 1, 2))
            p2 = New Point(a(i, 2), b(i, 2))
            p3 = New Point(a(i, 4), b(i, 4))
            p4 = New Point(a(i - 1, 4), b(i - 1, 4))
            Dim b2 As New SolidBrush(Color.FromArgb(100, 0, i * 2, 100))
            p5 = {p1, p2, p3, p4}

            g.FillPolygon(b2, p5)

            b2.Dispose()
        Next
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Turns a point about the vertical line through (xx0, yy0) by an degrees in the x-y plane,
    ''' keeping z. Elements 1 to 3 of the returned array hold x, y and z, and element 0 stays 0.
    ''' Example: (492, 300) turned 90 degrees about (300, 300) becomes (300, 492).
    ''' </summary>
    Function zturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim rx, ry, rz As Integer
        Dim r(3) As Integer

        ' Results are assigned to Integer, so each call rounds to whole pixels. The next rotation
        ' starts from the rounded values.
        rx = xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) - (yy - yy0) * Math.Sin(an * Math.PI / 180)
        ry = yy0 + (xx - xx0) * Math.Sin(an * Math.PI / 180) + (yy - yy0) * Math.Cos(an * Math.PI / 180)
        rz = zz
        r(1) = rx
        r(2) = ry
        r(3) = rz
        Return r
    End Function
    ''' <summary>
    ''' Turns a point in the y-z plane about (yy0, zz0) by an degrees, keeping x, and returns x, y
    ''' and z in elements 1 to 3.
    ''' </summary>
    Function xturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim rx, ry, rz As Integer
        Dim r(3) As Integer
        ' At -90 degrees cos is almost 0 and sin is -1, so ry becomes yy0 + (zz - zz0). For
        ' profile points with y = cy this puts z onto the screen y, which the mon routines rely
        ' on.
        ry = yy0 + (yy - yy0) * Math.Cos(an * Math.PI / 180) - (zz - zz0) * Math.Sin(an * Math.PI / 180)
        rz = zz0 + (yy - yy0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180)
        rx = xx
        r(1) = rx
        r(2) = ry
        r(3) = rz
        Return r
    End Function

    ''' <summary>
    ''' Turns a point in the x-z plane about (xx0, zz0) by an degrees, keeping y. The local ry holds
    ''' the new x and rx holds the unchanged y, so the array still comes back in x, y, z order.
    ''' </summary>
    Function yturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim rx, ry, rz As Integer
        Dim r(3) As Integer

        ry = xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) + (zz - zz0) * Math.Sin(an * Math.PI / 180)
        rz = zz0 - (xx - xx0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180)
        rx = yy
        r(1) = ry
        r(2) = rx
        r(3) = rz
        Return r
    End Function

    ''' <summary>
    ''' Setting TextBox1 runs its TextChanged check. The sweep is then redrawn with the new starting
    ''' angle.
    ''' </summary>
    Private Sub VScrollBar1_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar1.ValueChanged
        TextBox1.Text = VScrollBar1.Value
        ' TextBox4_TextChanged keeps ap at the last sweep in 0..355, so a box left empty or out of
        ' range is set back to it here.
        TextBox4.Text = ap


        ' Types 1 to 3 share one pair of routines because they use the same four-point profile and
        ' edge layout. When monnum is 0, nothing is drawn.
        Select Case monnum
            Case 1 To 3
                If (zuhyouji = True) Then
                    kaiten()
                Else
                    kaiten1zu()
                End If
            Case 4
                If (zuhyouji = True) Then
                    enkaiten()
                Else
                    enkaiten1zu()
                End If
            Case 5
                If (zuhyouji = True) Then
                    kaiten5()
                Else
                    kaiten51zu()
                End If
            Case 6
                If (zuhyouji = True) Then
                    kaiten6()
                Else
                    kaiten6zu()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same as VScrollBar1, but for the tilt angle in TextBox2.
    ''' </summary>
    Private Sub VScrollBar2_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar2.ValueChanged
        TextBox2.Text = VScrollBar2.Value
        TextBox4.Text = ap
        Select Case monnum
            Case 1 To 3
                If (zuhyouji = True) Then
                    kaiten()
                Else
                    kaiten1zu()
                End If
            Case 4
                If (zuhyouji = True) Then
                    enkaiten()
                Else
                    enkaiten1zu()
                End If
            Case 5
                If (zuhyouji = True) Then
                    kaiten5()
                Else
                    kaiten51zu()
                End If
            Case 6
                If (zuhyouji = True) Then
                    kaiten6()
                Else
                    kaiten6zu()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Same as VScrollBar1, but for the turn angle in TextBox3.
    ''' </summary>
    Private Sub VScrollBar3_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar3.ValueChanged
        TextBox3.Text = VScrollBar3.Value
        TextBox4.Text = ap

        Select Case monnum
            Case 1 To 3
                If (zuhyouji = True) Then
                    kaiten()
                Else
                    kaiten1zu()
                End If
            Case 4
                If (zuhyouji = True) Then
                    enkaiten()
                Else
                    enkaiten1zu()
                End If
            Case 5
                If (zuhyouji = True) Then
                    kaiten5()
                Else
                    kaiten51zu()
                End If
            Case 6
                If (zuhyouji = True) Then
                    kaiten6()
                Else
                    kaiten6zu()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Setting TextBox4 runs its range check, which sets ap only for 0 to 355. The next line sets
    ''' ap from the text again, whether or not that check passed.
    ''' </summary>
    Private Sub VScrollBar4_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar4.ValueChanged
        TextBox4.Text = VScrollBar4.Value
        ap = TextBox4.Text
    End Sub
    ''' <summary>
    ''' Busy-waits about waittime milliseconds while calling DoEvents, so the window keeps
    ''' repainting and responding during animations.
    ''' </summary>
    Private Sub Wait(ByVal waittime As Long)
        Dim start As Long

        start = timeGetTime() '計測開始

        ' The UInteger tick is widened to Long before subtracting, so the elapsed time is the
        ' difference in milliseconds since start.
        Do While timeGetTime() - start < waittime
            Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Hides the buttons that need a generated problem. It starts with a full 355-degree sweep
    ''' limit (72 strips) and the full-solid view, and shows a blank img.
    ''' </summary>
    Private Sub Form41_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Button10.Hide()
        Button11.Hide()
        Button12.Hide()
        ap = 355
        zuhyouji = True
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws a right-angle mark at vertex (fx2, fy2). It goes 20 pixels from the vertex toward each
    ''' neighbour, then draws from those two points to the fourth corner of the small parallelogram
    ''' they span.
    ''' </summary>
    Sub rkaku3(ByVal fx1 As Integer, ByVal fy1 As Integer, ByVal fx2 As Integer, ByVal fy2 As Integer, ByVal fx3 As Integer, ByVal fy3 As Integer)
        Dim cosLen As Integer = 20 'cosの長さ
        Dim cosAng1 As Integer
        Dim cosAng3 As Integer

        ' The angles are stored as whole degrees, so the mark's arms can be off the true edges by
        ' up to half a degree.
        cosAng1 = Math.Atan2(fy1 - fy2, fx1 - fx2) * 180 / Math.PI  '(1)の角度を求める
        cosAng3 = Math.Atan2(fy3 - fy2, fx3 - fx2) * 180 / Math.PI  '(3)の角度を求める

        Dim x1 As Integer = fx2 + cosLen * Math.Cos(cosAng1 / 180 * Math.PI)  '新しいx座標を算出(1)
        Dim x2 As Integer
        Dim y1 As Integer = fy2 + cosLen * Math.Sin(cosAng1 / 180 * Math.PI) '同y座標を算出(1)
        x2 = fx2 + cosLen * Math.Cos(cosAng3 / 180 * Math.PI)  '新しいx座標を算出(3)
        Dim y2 As Integer = fy2 + cosLen * Math.Sin(cosAng3 / 180 * Math.PI) '同y座標を算出(3)
        ' The corner is the vertex plus both 20-pixel offsets. For the vertex (300, 444) with arms
        ' to (300, 424) and (320, 444), it is (320, 424).
        Dim x3 As Integer = x1 + x2 - fx2 '新しいx座標を算出(4)
        Dim y3 As Integer = y1 + y2 - fy2 '同y座標を算出(4)
        g.DrawLine(pen1b, x1, y1, x3, y3)
        g.DrawLine(pen1b, x2, y2, x3, y3)
    End Sub

    ''' <summary>
    ''' Draws a dashed curved dimension line from A to B with a length label. syurui 1 bows toward
    ''' (sin θ, -cos θ), where θ is the direction from A to B, and syurui 2 bows the opposite way.
    ''' sen = 1 appends "cm" and offsets the text by its length, and every call in this form passes
    ''' 1.
    ''' </summary>
    Sub senho(ByVal ax As Integer, ByVal ay As Integer, ByVal bx As Integer, ByVal by As Integer, ByVal syurui As Integer, ByVal sh As String, ByVal sen As Integer)
        npen.DashPattern = {4, 4, 4, 4}
        Dim x1, x2, x3, y1, y2, y3 As Integer
        ' Direction from A to B in whole degrees, in screen coordinates where y grows downward. An
        ' edge going down the axis gives 90, and one going right gives 0.
        Dim ngk As Integer = Math.Atan2(by - ay, bx - ax) * 180 / Math.PI
        Dim moji_x1, moji_y1 As Integer
        moji_x1 = ax / 2 + bx / 2
        moji_y1 = ay / 2 + by / 2
        Dim sitax, sitay As Integer
        Select Case syurui
            Case 1
                ' The control points sit at 1/4 and 3/4 along AB, pushed out 25 pixels, and at the
                ' midpoint, pushed out 32. Example: A = (300, 300), B = (420, 300), θ = 0 gives
                ' (330, 275), (360, 268) and (390, 275).
                x1 = ((bx + (3 * (ax))) / 4) + 25 * Math.Cos((90 - ngk) / 180 * Math.PI)
                y1 = ((by + (3 * (ay))) / 4) - 25 * Math.Sin((90 - ngk) / 180 * Math.PI)
                x2 = ((ax + (3 * (bx))) / 4) + 25 * Math.Cos((90 - ngk) / 180 * Math.PI)
                y2 = ((ay + (3 * (by))) / 4) - 25 * Math.Sin((90 - ngk) / 180 * Math.PI)
                x3 = moji_x1 + 32 * Math.Cos((90 - ngk) / 180 * Math.PI)
                y3 = moji_y1 - 32 * Math.Sin((90 - ngk) / 180 * Math.PI)
                If sen = 0 Then
                    sitax = -15
                    sitay = -30
                Else
                    ' The text is moved left by 15 pixels per character, plus 5. For "5" that is
                    ' -20, so in the example "5cm" starts at (340, 248).
                    sitax = (sh.Length * -15) - 5
                    sitay = -20
                End If


            Case 2
                x1 = ((bx + (3 * (ax))) / 4) - 25 * Math.Cos((90 - ngk) / 180 * Math.PI)
                y1 = ((by + (3 * (ay))) / 4) + 25 * Math.Sin((90 - ngk) / 180 * Math.PI)
                x2 = ((ax + (3 * (bx))) / 4) - 25 * Math.Cos((90 - ngk) / 180 * Math.PI)
                y2 = ((ay + (3 * (by))) / 4) + 25 * Math.Sin((90 - ngk) / 180 * Math.PI)
                x3 = moji_x1 - 32 * Math.Cos((90 - ngk) / 180 * Math.PI)
                y3 = moji_y1 + 32 * Math.Sin((90 - ngk) / 180 * Math.PI)
                If sen = 0 Then
                    sitax = -15
                    sitay = -30
                Else
                    sitax = (sh.Length * -15) + 5
                    sitay = -20
                End If

        End Select
        Dim kyoku(4) As System.Drawing.Point
        kyoku(0) = New System.Drawing.Point(ax, ay)
        kyoku(1) = New System.Drawing.Point(x1, y1)
        kyoku(2) = New System.Drawing.Point(x3, y3)
        kyoku(3) = New System.Drawing.Point(x2, y2)
        kyoku(4) = New System.Drawing.Point(bx, by)
        ' A cardinal curve with tension 0.5 through A, the three control points and B gives a
        ' smooth arch that ends exactly on the edge's endpoints.
        g.DrawCurve(npen, kyoku, 0.5)
        If sen = 0 Then
            g.DrawString(sh, fnte, Brushes.Black, x3 + sitax, y3 + sitay)
        Else
            g.DrawString(sh + "cm", fnt1, Brushes.Black, x3 + sitax, y3 + sitay)
        End If
    End Sub
    ''' <summary>
    ''' Draws the fraction ue/si on the answer panel, with an optional π after it. The bar is as
    ''' wide as the longer number at 18 pixels per digit, plus 7, and the shorter number is shifted
    ''' right by half the width difference to centre it.
    ''' </summary>
    Sub pbun(ByVal xx As Integer, ByVal yy As Integer, ByVal ue As Integer, ByVal si As Integer, ByVal pai As Boolean)
        Dim pue As String = ue.ToString
        Dim psi As String = si.ToString

        Dim keta_u As Integer = pue.Length
        Dim keta_s As Integer = psi.Length
        Dim ax As Integer = keta_u * 18
        Dim bx As Integer = keta_s * 18
        Dim pai1 As String
        If pai = True Then
            pai1 = "π"
        Else
            pai1 = ""
        End If

        ' Example: ue = 500 and si = 3 at (20, 170). The bar runs from 22 to 83 at y 187, the
        ' numerator starts at 23, the denominator at 41 (shifted 18), and π is placed at 79.
        If keta_u >= keta_s Then
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + ax + 9, yy + 17)
            g3.DrawString(pue, fnt, Brushes.Black, xx + 3, yy - 17)
            Dim point_x As Integer
            point_x = (ax - bx) / 2
            g3.DrawString(psi, fnt, Brushes.Black, xx + 3 + point_x, yy + 17)
            g3.DrawString(pai1, fnt, Brushes.Black, xx + ax + 5, yy - 3)
        Else
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + bx + 9, yy + 17)
            Dim point_x As Integer
            point_x = (bx - ax) / 2
            g3.DrawString(pue, fnt, Brushes.Black, xx + 3 + point_x, yy - 17)
            g3.DrawString(psi, fnt, Brushes.Black, xx + 3, yy + 17)
            g3.DrawString(pai1, fnt, Brushes.Black, xx + bx + 5, yy - 3)
        End If
    End Sub

    ''' <summary>
    ''' Restores the flat problem figure, with its labels, for the current type, replacing whatever
    ''' sweep view is on img.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Select Case monnum
            Case 1 To 3
                nagasa()

            Case 4
                ennagasa()
            Case 5
                nagasa5()
            Case 6
                nagasa6()
        End Select

    End Sub

    ''' <summary>
    ''' Plays the animated sweep for the current type. zuhyouji is set to False only after the
    ''' animation returns, so later scroll-bar redraws keep the partial view.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Select Case monnum
            Case 1 To 3
                kaiten1()
            Case 4
                enkaiten1()
            Case 5
                kaiten51()
            Case 6
                kaiten61()
        End Select
        zuhyouji = False
    End Sub

    ''' <summary>
    ''' Switches to the full-solid view. The flag is set first, so scroll-bar redraws keep showing
    ''' the full solid.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        zuhyouji = True
        Select Case monnum
            Case 1 To 3
                kaiten()
            Case 4
                enkaiten()
            Case 5
                kaiten5()
            Case 6
                kaiten6()
        End Select
    End Sub

    ''' <summary>
    ''' Digits, Backspace and '-' pass at any position. Pasted text and empty boxes are not filtered
    ''' here. The drawing routines read TextBox1–3 with Val, which takes an empty box or a lone '-'
    ''' as 0 and stops at a '-' inside the digits.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "-"c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit, including those made by VScrollBar1. It only warns about an unparsable
    ''' entry or one outside -200 to 200: the text stays, and the drawing routines still read it
    ''' with Val.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim i As Integer
        If (Integer.TryParse(TextBox1.Text, i)) Then
            If (i < -200 Or 200 < i) Then
                MessageBox.Show("入力値は-180以上,180以下")
            Else
            End If
        Else
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，-180以上,180以下の整数値")
        End If

    End Sub
    ''' <summary>
    ''' Same check for the tilt angle in TextBox2.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Dim i As Integer
        If (Integer.TryParse(TextBox2.Text, i)) Then
            If (i < -200 Or 200 < i) Then
                MessageBox.Show("入力値は-180以上,180以下")
            Else
            End If
        Else
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，-180以上,180以下の整数値")
        End If
    End Sub
    ''' <summary>
    ''' Same check for the turn angle in TextBox3.
    ''' </summary>
    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        Dim i As Integer
        If (Integer.TryParse(TextBox3.Text, i)) Then
            If (i < -200 Or 200 < i) Then
                MessageBox.Show("入力値は-180以上,180以下")
            Else
            End If
        Else
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，-180以上,180以下の整数値")
        End If

    End Sub
    ''' <summary>
    ''' An unparsable entry or one outside 0 to 355 leaves ap unchanged. That earlier value is what
    ''' the scroll-bar handlers write back into the box.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        Dim i As Integer
        If (Integer.TryParse(TextBox4.Text, i)) Then
            If (i < 0 Or 355 < i) Then
                MessageBox.Show("入力値は0以上,355以下")
                Exit Sub
            End If
        Else
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，0以上,355以下の整数値")
            Exit Sub
        End If
        ' Only reached for a whole number from 0 to 355. The string is converted implicitly to the
        ' Integer ap.
        ap = TextBox4.Text
    End Sub

    ''' <summary>
    ''' Builds a six-problem worksheet. Each mon call overwrites img, the shared sizes and monnum,
    ''' so its picture must be copied onto canvas (scaled from 600 to 480) before the next call.
    ''' Afterwards the form is left on problem 6.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim ys As Integer
        Form42.Show()
        gc.FillRectangle(Brushes.White, 0, 0, 1300, 1935)
        Dim ws As String = "下図の問題に答えなさい。"
        gc.DrawString(ws, fnt, Brushes.Black, 0, 0)
        ys = 0
        ' Row 1 holds types 1 and 2, row 2 types 3 and 4, and row 3 types 5 and 6. Each row is
        ' moved down 645 pixels by ys, with captions at 50 + ys and the answer headings at 565 +
        ' ys.
        mon1()
        gc.DrawImage(img, 150, 100 + ys, 480, 480)
        mon2()
        gc.DrawImage(img, 800, 100 + ys, 480, 480)

        ws = "(1)"
        gc.DrawString(ws, fnt, Brushes.Black, 50, 50 + ys)
        ws = "表面積　　　　　　体積"
        gc.DrawString(ws, fnts, Brushes.Black, 150, 565 + ys)

        ws = "(2)"
        gc.DrawString(ws, fnt, Brushes.Black, 700, 50 + ys)
        ws = "表面積　　　　　　体積"
        gc.DrawString(ws, fnts, Brushes.Black, 800, 565 + ys)

        ys = 645
        mon3()
        gc.DrawImage(img, 150, 100 + ys, 480, 480)
        mon4()
        gc.DrawImage(img, 800, 100 + ys, 480, 480)

        ws = "(3)"
        gc.DrawString(ws, fnt, Brushes.Black, 50, 50 + ys)
        ws = "表面積　　　　　　体積"
        gc.DrawString(ws, fnts, Brushes.Black, 150, 565 + ys)

        ws = "(4)"
        gc.DrawString(ws, fnt, Brushes.Black, 700, 50 + ys)
        ws = "表面積　　　　　　体積"
        gc.DrawString(ws, fnts, Brushes.Black, 800, 565 + ys)

        ys = 1290
        mon5()
        gc.DrawImage(img, 150, 100 + ys, 480, 480)
        mon6()
        gc.DrawImage(img, 800, 100 + ys, 480, 480)

        ws = "(5)"
        gc.DrawString(ws, fnt, Brushes.Black, 50, 50 + ys)
        ws = "表面積　　　　　　体積"
        gc.DrawString(ws, fnts, Brushes.Black, 150, 565 + ys)

        ws = "(6)"
        gc.DrawString(ws, fnt, Brushes.Black, 700, 50 + ys)
        ws = "表面積　　　　　　体積"
        gc.DrawString(ws, fnts, Brushes.Black, 800, 565 + ys)
        ' Gives the finished canvas to Form42 and then opens Form43. All six answers stay in the
        ' Public monkota array.
        Form42.PictureBox1.Image = canvas
        Form43.Show()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then puts the picture currently in PictureBox1 on the clipboard,
    ''' whether that is the flat figure or a sweep view.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        'Clipboardに画像を設定する
        Dim result As DialogResult = MessageBox.Show(
        "クリックボードにコピーしますか？",
        "",
        MessageBoxButtons.YesNo,
        MessageBoxIcon.Information)
        If result = DialogResult.Yes Then
            With PictureBox1
                If Not .Image Is Nothing Then
                    ' Passing True keeps the image on the clipboard after the application exits.
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With
            MessageBox.Show("クリックボードにコピーしました。")
        End If

    End Sub
    ''' <summary>
    ''' Closes the other forms this form opens, so they do not stay open after this one is gone.
    ''' </summary>
    Private Sub Form41_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        Form2.Close()
        Form42.Close()
        Form43.Close()
    End Sub
End Class
