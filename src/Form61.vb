' Draws one of four solids, picked with the shape buttons, as a rotated flat picture in
' PictureBox1, and redraws it whenever a scroll bar moves. Each drawing routine builds model
' points around the centre (300, 300, 300) from the half-extents in TextBox4, TextBox8 and
' TextBox7. It turns them with zturn, then xturn, then yturn by the degree angles in TextBox1 to
' TextBox3, and draws only their x and y onto the shared 600 by 600 bitmap. Which faces get filled
' is decided from the rotated z values, with a larger z taken as nearer the viewer. The scroll
' bars only write their value into a text box and then call the routine that monnum names, so the
' text boxes are the one source of the drawing parameters.
Option Strict On

Public Class Form61
    ''' <summary>
    ''' Every drawing routine paints into this one bitmap through g and then assigns it to
    ''' PictureBox1, so each redraw overwrites the previous picture in place. The model centre of
    ''' 300 puts the shape in the middle of the 600 by 600 area.
    ''' </summary>
    Dim img As New Bitmap(600, 600)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim img2 As New Bitmap(600, 600)
    Dim g2 As Graphics = Graphics.FromImage(img2)
    Dim img3 As New Bitmap(180, 320)
    Dim g3 As Graphics = Graphics.FromImage(img3)
    Dim fnts As New Font("ＭＳ 明朝", 16)
    Dim fnt As New Font("ＭＳ 明朝", 24)
    Dim fntc As New Font("Times New Roman", 26)
    Dim fntcc As New Font("Times New Roman", 26, FontStyle.Italic)
    Dim fnt1 As New Font("ＭＳ Ｐゴシック", 20, FontStyle.Regular)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)
    Dim fnte As New Font("Times New Roman", 32, FontStyle.Italic)
    Dim pen1b As New Pen(Color.Black, 1)
    Dim pen1a As New Pen(Color.Blue, 1)
    Dim pen2b As New Pen(Color.Black, 2)
    Dim pen3b As New Pen(Color.Black, 3)
    Dim pen4b As New Pen(Color.Black, 4)
    Dim hpen As New Pen(Color.Black, 1)
    Dim npen As New Pen(Color.Black, 1)
    Dim pen1r As New Pen(Color.Red, 1)
    Dim rnd As New Random
    ''' <summary>
    ''' kx, ky, kz hold model points before rotation, and x, y, z hold the same points after all
    ''' three rotations, index for index. Index 0 is the rotation centre (only x, y, z use it), 1–8
    ''' are the box corners (1–4 on the low z level, 5–8 on the high one), 9–14 are axis markers
    ''' used for face choice, and 15–36 are the two arcs built by idou4. The upper bound of 36 gives
    ''' exactly the slots idou4 fills.
    ''' </summary>
    Dim kx(36), ky(36), kz(36), x(36), y(36), z(36) As Integer
    ''' <summary>
    ''' xx, yy and zz are the half-extents along x, y and z, read from TextBox4, TextBox8 and
    ''' TextBox7. cx, cy and cz are the centre, which every routine sets back to 300 before use.
    ''' </summary>
    Dim xx, yy, zz, cx, cy, cz As Integer
    ''' <summary>
    ''' Selects the shape that the scroll bars redraw: 1 idou, 2 idou2, 3 idou3, 4 idou4. It stays 0
    ''' until a shape button is pressed, and while it is 0 a scroll bar only updates its text box.
    ''' </summary>
    Dim monnum As Integer

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The shape is recorded before drawing so that later scroll-bar changes redraw the same
        ' shape.
        monnum = 1
        Call idou()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        monnum = 2
        Call idou2()
    End Sub
    ''' <summary>
    ''' Draws a wedge. Corners 6 and 7 get the low z level, so they coincide with corners 2 and 3
    ''' and the high quad becomes the sloped face 5-2-3-8. Faces are chosen per axis: of each pair
    ''' of opposite faces, only the one on the side whose marker ends with the larger z is filled.
    ''' </summary>
    Sub idou2()
        Dim a(3), b(3), c(3) As Integer
        ' Resetting the centre on every call keeps it fixed, since cx, cy and cz are shared
        ' fields.
        cx = 300 : cy = 300 : cz = 300
        xx = CInt(Val(TextBox4.Text)) ' 底面の広さ
        yy = CInt(Val(TextBox8.Text)) ' 底面の広さ
        zz = CInt(Val(TextBox7.Text)) ' 高さ
        '変換する空間座標の入力と代入
        x(0) = cx : y(0) = cy : z(0) = cz
        ' With the defaults of 100 from Form61_Load, corner 1 is (200, 200, 200) and corner 5 is
        ' (200, 200, 400).
        kx(1) = cx - xx : ky(1) = cy - yy : kz(1) = cz - zz
        kx(2) = cx + xx : ky(2) = cy - yy : kz(2) = cz - zz
        kx(3) = cx + xx : ky(3) = cy + yy : kz(3) = cz - zz
        kx(4) = cx - xx : ky(4) = cy + yy : kz(4) = cz - zz
        kx(5) = cx - xx : ky(5) = cy - yy : kz(5) = cz + zz
        kx(6) = cx + xx : ky(6) = cy - yy : kz(6) = cz - zz
        kx(7) = cx + xx : ky(7) = cy + yy : kz(7) = cz - zz
        kx(8) = cx - xx : ky(8) = cy + yy : kz(8) = cz + zz
        ' Axis markers sit xx away from the centre on either side: along z (9, 10), x (11, 12) and
        ' y (13, 14). Only the sign of each pair's z difference is used later, so all three pairs
        ' use xx. If xx is 0, each pair coincides, every comparison is false, and the Else faces
        ' are drawn.
        kx(9) = cx : ky(9) = cy : kz(9) = cz - xx
        kx(10) = cx : ky(10) = cy : kz(10) = cz + xx
        kx(11) = cx - xx : ky(11) = cy : kz(11) = cz
        kx(12) = cx + xx : ky(12) = cy : kz(12) = cz
        kx(13) = cx : ky(13) = cy - xx : kz(13) = cz
        kx(14) = cx : ky(14) = cy + xx : kz(14) = cz
        ' The angles are in degrees: TextBox1 turns about z, TextBox2 about x and TextBox3 about
        ' y.
        Dim zzz As Integer = CInt(Val(TextBox1.Text)) ' 回転する軸を保存
        Dim xxx As Integer = CInt(Val(TextBox2.Text))
        Dim yyy As Integer = CInt(Val(TextBox3.Text))
        ' The rotations are chained. The z pass reads the unrotated kx, ky, kz, and the x and y
        ' passes then rotate x, y, z in place, so swapping the order changes the picture. Each
        ' pass rounds to Integer, so small errors can build up over the three passes.
        For n = 1 To 15
            a = Me.zturn(x(0), y(0), z(0), kx(n), ky(n), kz(n), zzz)
            x(n) = a(1) : y(n) = a(2) : z(n) = a(3)
        Next
        For n = 1 To 15
            b = xturn(x(0), y(0), z(0), x(n), y(n), z(n), xxx)
            x(n) = b(1) : y(n) = b(2) : z(n) = b(3)
        Next
        For n = 1 To 15
            c = yturn(x(0), y(0), z(0), x(n), y(n), z(n), yyy)
            x(n) = c(1) : y(n) = c(2) : z(n) = c(3)
        Next
        ' Clearing to white removes the previous shape from the reused bitmap. Only x and y are
        ' drawn and z is dropped, which gives a parallel view straight down the z axis.
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        ' The twelve edges are drawn before any face, so the faces filled afterwards cover the
        ' edge lines that fall inside them.
        g.DrawLine(pen2b, CInt(x(1)), CInt(y(1)), CInt(x(2)), CInt(y(2)))
        g.DrawLine(pen2b, CInt(x(2)), CInt(y(2)), CInt(x(3)), CInt(y(3)))
        g.DrawLine(pen2b, CInt(x(3)), CInt(y(3)), CInt(x(4)), CInt(y(4)))
        g.DrawLine(pen2b, CInt(x(4)), CInt(y(4)), CInt(x(1)), CInt(y(1)))

        g.DrawLine(pen2b, CInt(x(5)), CInt(y(5)), CInt(x(6)), CInt(y(6)))
        g.DrawLine(pen2b, CInt(x(6)), CInt(y(6)), CInt(x(7)), CInt(y(7)))
        g.DrawLine(pen2b, CInt(x(7)), CInt(y(7)), CInt(x(8)), CInt(y(8)))
        g.DrawLine(pen2b, CInt(x(8)), CInt(y(8)), CInt(x(5)), CInt(y(5)))

        g.DrawLine(pen2b, CInt(x(1)), CInt(y(1)), CInt(x(5)), CInt(y(5)))
        g.DrawLine(pen2b, CInt(x(2)), CInt(y(2)), CInt(x(6)), CInt(y(6)))
        g.DrawLine(pen2b, CInt(x(3)), CInt(y(3)), CInt(x(7)), CInt(y(7)))
        g.DrawLine(pen2b, CInt(x(4)), CInt(y(4)), CInt(x(8)), CInt(y(8)))

        Dim r(3), r2(3), r3(3), r4(3), r5(3), r6(3), r7(3) As Point
        For i = 0 To 3
            r(i).X = CInt(x(i + 1)) : r(i).Y = CInt(y(i + 1))
        Next
        For i = 0 To 3
            r2(i).X = CInt(x(i + 5)) : r2(i).Y = CInt(y(i + 5))
        Next
        r3(0).X = CInt(x(1)) : r3(0).Y = CInt(y(1))
        r3(1).X = CInt(x(4)) : r3(1).Y = CInt(y(4))
        r3(2).X = CInt(x(8)) : r3(2).Y = CInt(y(8))
        r3(3).X = CInt(x(5)) : r3(3).Y = CInt(y(5))
        r4(0).X = CInt(x(2)) : r4(0).Y = CInt(y(2))
        r4(1).X = CInt(x(3)) : r4(1).Y = CInt(y(3))
        r4(2).X = CInt(x(7)) : r4(2).Y = CInt(y(7))
        r4(3).X = CInt(x(6)) : r4(3).Y = CInt(y(6))

        r5(0).X = CInt(x(1)) : r5(0).Y = CInt(y(1))
        r5(1).X = CInt(x(2)) : r5(1).Y = CInt(y(2))
        r5(2).X = CInt(x(6)) : r5(2).Y = CInt(y(6))
        r5(3).X = CInt(x(5)) : r5(3).Y = CInt(y(5))
        r6(0).X = CInt(x(4)) : r6(0).Y = CInt(y(4))
        r6(1).X = CInt(x(3)) : r6(1).Y = CInt(y(3))
        r6(2).X = CInt(x(7)) : r6(2).Y = CInt(y(7))
        r6(3).X = CInt(x(8)) : r6(3).Y = CInt(y(8))

        r7(0).X = CInt(x(5)) : r7(0).Y = CInt(y(5))
        r7(1).X = CInt(x(2)) : r7(1).Y = CInt(y(2))
        r7(2).X = CInt(x(3)) : r7(2).Y = CInt(y(3))
        r7(3).X = CInt(x(8)) : r7(3).Y = CInt(y(8))

        ' The sloped face is always filled first, and any face chosen below is painted on top of
        ' it.
        g.FillPolygon(Brushes.Aqua, r7)
        'グラフ表示
        If z(9) > z(10) Then
            g.FillPolygon(Brushes.Red, r)
        Else
            ' Here r2 has the same positions as r7, so this repaints the sloped face.
            g.FillPolygon(Brushes.Aqua, r2)
        End If
        If z(11) > z(12) Then
            g.FillPolygon(Brushes.Green, r3)
        Else
            ' In this shape r4 has no area, so this branch leaves only the black edge 2-3 visible
            ' on that side.
            g.FillPolygon(Brushes.Aqua, r4)
        End If
        If z(13) > z(14) Then
            g.FillPolygon(Brushes.Violet, r5)
        Else
            g.FillPolygon(Brushes.Yellow, r6)
        End If
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws a full box and chooses faces by corner instead of by axis: the corner with the largest
    ''' z counts as nearest, and the three faces that meet at it are filled.
    ''' </summary>
    Sub idou()
        Dim a(3), b(3), c(3) As Integer
        cx = 300 : cy = 300 : cz = 300
        xx = CInt(Val(TextBox4.Text)) ' 底面の広さ
        yy = CInt(Val(TextBox8.Text)) ' 底面の広さ
        zz = CInt(Val(TextBox7.Text)) ' 高さ
        '変換する空間座標の入力と代入
        x(0) = cx : y(0) = cy : z(0) = cz
        kx(1) = cx - xx : ky(1) = cy - yy : kz(1) = cz - zz
        kx(2) = cx + xx : ky(2) = cy - yy : kz(2) = cz - zz
        kx(3) = cx + xx : ky(3) = cy + yy : kz(3) = cz - zz
        kx(4) = cx - xx : ky(4) = cy + yy : kz(4) = cz - zz
        kx(5) = cx - xx : ky(5) = cy - yy : kz(5) = cz + zz
        kx(6) = cx + xx : ky(6) = cy - yy : kz(6) = cz + zz
        kx(7) = cx + xx : ky(7) = cy + yy : kz(7) = cz + zz
        kx(8) = cx - xx : ky(8) = cy + yy : kz(8) = cz + zz
        kx(9) = cx : ky(9) = cy : kz(9) = cz - xx
        kx(10) = cx : ky(10) = cy : kz(10) = cz + xx
        kx(11) = cx - xx : ky(11) = cy : kz(11) = cz
        kx(12) = cx + xx : ky(12) = cy : kz(12) = cz
        kx(13) = cx : ky(13) = cy - xx : kz(13) = cz
        kx(14) = cx : ky(14) = cy + xx : kz(14) = cz
        Dim zzz As Integer = CInt(Val(TextBox1.Text)) ' 回転する軸を保存
        Dim xxx As Integer = CInt(Val(TextBox2.Text))
        Dim yyy As Integer = CInt(Val(TextBox3.Text))
        For n = 1 To 15
            a = Me.zturn(x(0), y(0), z(0), kx(n), ky(n), kz(n), zzz)
            x(n) = a(1) : y(n) = a(2) : z(n) = a(3)
        Next
        For n = 1 To 15
            b = xturn(x(0), y(0), z(0), x(n), y(n), z(n), xxx)
            x(n) = b(1) : y(n) = b(2) : z(n) = b(3)
        Next
        For n = 1 To 15
            c = yturn(x(0), y(0), z(0), x(n), y(n), z(n), yyy)
            x(n) = c(1) : y(n) = c(2) : z(n) = c(3)
        Next
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawLine(pen2b, CInt(x(1)), CInt(y(1)), CInt(x(2)), CInt(y(2)))
        g.DrawLine(pen2b, CInt(x(2)), CInt(y(2)), CInt(x(3)), CInt(y(3)))
        g.DrawLine(pen2b, CInt(x(3)), CInt(y(3)), CInt(x(4)), CInt(y(4)))
        g.DrawLine(pen2b, CInt(x(4)), CInt(y(4)), CInt(x(1)), CInt(y(1)))

        g.DrawLine(pen2b, CInt(x(5)), CInt(y(5)), CInt(x(6)), CInt(y(6)))
        g.DrawLine(pen2b, CInt(x(6)), CInt(y(6)), CInt(x(7)), CInt(y(7)))
        g.DrawLine(pen2b, CInt(x(7)), CInt(y(7)), CInt(x(8)), CInt(y(8)))
        g.DrawLine(pen2b, CInt(x(8)), CInt(y(8)), CInt(x(5)), CInt(y(5)))

        g.DrawLine(pen2b, CInt(x(1)), CInt(y(1)), CInt(x(5)), CInt(y(5)))
        g.DrawLine(pen2b, CInt(x(2)), CInt(y(2)), CInt(x(6)), CInt(y(6)))
        g.DrawLine(pen2b, CInt(x(3)), CInt(y(3)), CInt(x(7)), CInt(y(7)))
        g.DrawLine(pen2b, CInt(x(4)), CInt(y(4)), CInt(x(8)), CInt(y(8)))

        Dim r(3), r2(3), r3(3), r4(3), r5(3), r6(3) As Point
        For i = 0 To 3
            r(i).X = CInt(x(i + 1)) : r(i).Y = CInt(y(i + 1))
        Next
        For i = 0 To 3
            r2(i).X = CInt(x(i + 5)) : r2(i).Y = CInt(y(i + 5))
        Next
        r3(0).X = CInt(x(1)) : r3(0).Y = CInt(y(1))
        r3(1).X = CInt(x(4)) : r3(1).Y = CInt(y(4))
        r3(2).X = CInt(x(8)) : r3(2).Y = CInt(y(8))
        r3(3).X = CInt(x(5)) : r3(3).Y = CInt(y(5))
        r4(0).X = CInt(x(2)) : r4(0).Y = CInt(y(2))
        r4(1).X = CInt(x(3)) : r4(1).Y = CInt(y(3))
        r4(2).X = CInt(x(7)) : r4(2).Y = CInt(y(7))
        r4(3).X = CInt(x(6)) : r4(3).Y = CInt(y(6))

        r5(0).X = CInt(x(1)) : r5(0).Y = CInt(y(1))
        r5(1).X = CInt(x(2)) : r5(1).Y = CInt(y(2))
        r5(2).X = CInt(x(6)) : r5(2).Y = CInt(y(6))
        r5(3).X = CInt(x(5)) : r5(3).Y = CInt(y(5))
        r6(0).X = CInt(x(4)) : r6(0).Y = CInt(y(4))
        r6(1).X = CInt(x(3)) : r6(1).Y = CInt(y(3))
        r6(2).X = CInt(x(7)) : r6(2).Y = CInt(y(7))
        r6(3).X = CInt(x(8)) : r6(3).Y = CInt(y(8))

        'グラフ表示
        Dim zb(8) As Boolean
        ' zb(m) ends True only when no other corner has a larger z. Ties leave several flags set:
        ' with all angles 0 and zz 100, corners 5 to 8 all have z 400, so four blocks below run.
        ' The top face and all four side faces are then filled, with the sides seen edge-on and
        ' collapsing to lines.
        For m = 1 To 8
            zb(m) = True
            For n = 1 To 8
                If (z(m) < z(n)) And (Not m = n) Then
                    zb(m) = False
                End If
            Next
        Next
        ' Each block fills the three faces that share that corner; corner 1, for instance, lies on
        ' r, r3 and r5. Colours are fixed per face, so a face shared by two flagged corners is
        ' painted twice in the same colour.
        If zb(1) Then
            g.FillPolygon(Brushes.Red, r)
            g.FillPolygon(Brushes.Green, r3)
            g.FillPolygon(Brushes.Violet, r5)
        End If
        If zb(2) Then
            g.FillPolygon(Brushes.Red, r)
            g.FillPolygon(Brushes.Aqua, r4)
            g.FillPolygon(Brushes.Violet, r5)
        End If
        If zb(3) Then
            g.FillPolygon(Brushes.Red, r)
            g.FillPolygon(Brushes.Aqua, r4)
            g.FillPolygon(Brushes.Yellow, r6)
        End If
        If zb(4) Then
            g.FillPolygon(Brushes.Red, r)
            g.FillPolygon(Brushes.Green, r3)
            g.FillPolygon(Brushes.Yellow, r6)
        End If
        If zb(5) Then
            g.FillPolygon(Brushes.Blue, r2)
            g.FillPolygon(Brushes.Green, r3)
            g.FillPolygon(Brushes.Violet, r5)
        End If
        If zb(6) Then
            g.FillPolygon(Brushes.Blue, r2)
            g.FillPolygon(Brushes.Aqua, r4)
            g.FillPolygon(Brushes.Violet, r5)
        End If
        If zb(7) Then
            g.FillPolygon(Brushes.Blue, r2)
            g.FillPolygon(Brushes.Aqua, r4)
            g.FillPolygon(Brushes.Yellow, r6)
        End If
        If zb(8) Then
            g.FillPolygon(Brushes.Blue, r2)
            g.FillPolygon(Brushes.Green, r3)
            g.FillPolygon(Brushes.Yellow, r6)
        End If
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws the box with corners 6 and 7 lowered to the centre height, so the high face r2 slopes
    ''' from full height on the x minus side down to half height on the x plus side. Faces are
    ''' chosen per axis as in idou2.
    ''' </summary>
    Sub idou3()
        Dim a(3), b(3), c(3) As Integer
        cx = 300 : cy = 300 : cz = 300
        xx = CInt(Val(TextBox4.Text)) ' 底面の広さ
        yy = CInt(Val(TextBox8.Text)) ' 底面の広さ
        zz = CInt(Val(TextBox7.Text)) ' 高さ
        '変換する空間座標の入力と代入
        x(0) = cx : y(0) = cy : z(0) = cz
        kx(1) = cx - xx : ky(1) = cy - yy : kz(1) = cz - zz
        kx(2) = cx + xx : ky(2) = cy - yy : kz(2) = cz - zz
        kx(3) = cx + xx : ky(3) = cy + yy : kz(3) = cz - zz
        kx(4) = cx - xx : ky(4) = cy + yy : kz(4) = cz - zz
        kx(5) = cx - xx : ky(5) = cy - yy : kz(5) = cz + zz
        ' With the defaults, corner 6 is (400, 200, 300), while corner 5 stays at z 400.
        kx(6) = cx + xx : ky(6) = cy - yy : kz(6) = cz
        kx(7) = cx + xx : ky(7) = cy + yy : kz(7) = cz
        kx(8) = cx - xx : ky(8) = cy + yy : kz(8) = cz + zz
        kx(9) = cx : ky(9) = cy : kz(9) = cz - xx
        kx(10) = cx : ky(10) = cy : kz(10) = cz + xx
        kx(11) = cx - xx : ky(11) = cy : kz(11) = cz
        kx(12) = cx + xx : ky(12) = cy : kz(12) = cz
        kx(13) = cx : ky(13) = cy - xx : kz(13) = cz
        kx(14) = cx : ky(14) = cy + xx : kz(14) = cz
        Dim zzz As Integer = CInt(Val(TextBox1.Text)) ' 回転する軸を保存
        Dim xxx As Integer = CInt(Val(TextBox2.Text))
        Dim yyy As Integer = CInt(Val(TextBox3.Text))
        For n = 1 To 15
            a = Me.zturn(x(0), y(0), z(0), kx(n), ky(n), kz(n), zzz)
            x(n) = a(1) : y(n) = a(2) : z(n) = a(3)
        Next
        For n = 1 To 15
            b = xturn(x(0), y(0), z(0), x(n), y(n), z(n), xxx)
            x(n) = b(1) : y(n) = b(2) : z(n) = b(3)
        Next
        For n = 1 To 15
            c = yturn(x(0), y(0), z(0), x(n), y(n), z(n), yyy)
            x(n) = c(1) : y(n) = c(2) : z(n) = c(3)
        Next
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawLine(pen2b, CInt(x(1)), CInt(y(1)), CInt(x(2)), CInt(y(2)))
        g.DrawLine(pen2b, CInt(x(2)), CInt(y(2)), CInt(x(3)), CInt(y(3)))
        g.DrawLine(pen2b, CInt(x(3)), CInt(y(3)), CInt(x(4)), CInt(y(4)))
        g.DrawLine(pen2b, CInt(x(4)), CInt(y(4)), CInt(x(1)), CInt(y(1)))

        g.DrawLine(pen2b, CInt(x(5)), CInt(y(5)), CInt(x(6)), CInt(y(6)))
        g.DrawLine(pen2b, CInt(x(6)), CInt(y(6)), CInt(x(7)), CInt(y(7)))
        g.DrawLine(pen2b, CInt(x(7)), CInt(y(7)), CInt(x(8)), CInt(y(8)))
        g.DrawLine(pen2b, CInt(x(8)), CInt(y(8)), CInt(x(5)), CInt(y(5)))

        g.DrawLine(pen2b, CInt(x(1)), CInt(y(1)), CInt(x(5)), CInt(y(5)))
        g.DrawLine(pen2b, CInt(x(2)), CInt(y(2)), CInt(x(6)), CInt(y(6)))
        g.DrawLine(pen2b, CInt(x(3)), CInt(y(3)), CInt(x(7)), CInt(y(7)))
        g.DrawLine(pen2b, CInt(x(4)), CInt(y(4)), CInt(x(8)), CInt(y(8)))

        Dim r(3), r2(3), r3(3), r4(3), r5(3), r6(3) As Point
        For i = 0 To 3
            r(i).X = CInt(x(i + 1)) : r(i).Y = CInt(y(i + 1))
        Next
        For i = 0 To 3
            r2(i).X = CInt(x(i + 5)) : r2(i).Y = CInt(y(i + 5))
        Next
        r3(0).X = CInt(x(1)) : r3(0).Y = CInt(y(1))
        r3(1).X = CInt(x(4)) : r3(1).Y = CInt(y(4))
        r3(2).X = CInt(x(8)) : r3(2).Y = CInt(y(8))
        r3(3).X = CInt(x(5)) : r3(3).Y = CInt(y(5))
        r4(0).X = CInt(x(2)) : r4(0).Y = CInt(y(2))
        r4(1).X = CInt(x(3)) : r4(1).Y = CInt(y(3))
        r4(2).X = CInt(x(7)) : r4(2).Y = CInt(y(7))
        r4(3).X = CInt(x(6)) : r4(3).Y = CInt(y(6))

        r5(0).X = CInt(x(1)) : r5(0).Y = CInt(y(1))
        r5(1).X = CInt(x(2)) : r5(1).Y = CInt(y(2))
        r5(2).X = CInt(x(6)) : r5(2).Y = CInt(y(6))
        r5(3).X = CInt(x(5)) : r5(3).Y = CInt(y(5))
        r6(0).X = CInt(x(4)) : r6(0).Y = CInt(y(4))
        r6(1).X = CInt(x(3)) : r6(1).Y = CInt(y(3))
        r6(2).X = CInt(x(7)) : r6(2).Y = CInt(y(7))
        r6(3).X = CInt(x(8)) : r6(3).Y = CInt(y(8))

        ' The sloped top is filled before the tests and again in the Else branch of the first
        ' test. It therefore shows unless the low face r is chosen and painted over it.
        g.FillPolygon(Brushes.Blue, r2)
        'グラフ表示
        If z(9) > z(10) Then
            g.FillPolygon(Brushes.Red, r)
        Else
            g.FillPolygon(Brushes.Blue, r2)
        End If
        If z(11) > z(12) Then
            g.FillPolygon(Brushes.Green, r3)
        Else
            g.FillPolygon(Brushes.Aqua, r4)
        End If
        If z(13) > z(14) Then
            g.FillPolygon(Brushes.Violet, r5)
        Else
            g.FillPolygon(Brushes.Yellow, r6)
        End If
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Builds on idou3's shape and adds a curved surface over it. The surface is two
    ''' quarter-ellipse arcs joined by ten strips, and the side faces under the arcs get extra
    ''' polygons.
    ''' </summary>
    Sub idou4()
        Dim a(3), b(3), c(3) As Integer
        cx = 300 : cy = 300 : cz = 300
        xx = CInt(Val(TextBox4.Text)) ' 底面の広さ
        yy = CInt(Val(TextBox8.Text)) ' 底面の広さ
        zz = CInt(Val(TextBox7.Text)) ' 高さ
        '変換する空間座標の入力と代入
        x(0) = cx : y(0) = cy : z(0) = cz
        kx(1) = cx - xx : ky(1) = cy - yy : kz(1) = cz - zz
        kx(2) = cx + xx : ky(2) = cy - yy : kz(2) = cz - zz
        kx(3) = cx + xx : ky(3) = cy + yy : kz(3) = cz - zz
        kx(4) = cx - xx : ky(4) = cy + yy : kz(4) = cz - zz
        kx(5) = cx - xx : ky(5) = cy - yy : kz(5) = cz + zz
        kx(6) = cx + xx : ky(6) = cy - yy : kz(6) = cz
        kx(7) = cx + xx : ky(7) = cy + yy : kz(7) = cz
        kx(8) = cx - xx : ky(8) = cy + yy : kz(8) = cz + zz
        kx(9) = cx : ky(9) = cy : kz(9) = cz - xx
        kx(10) = cx : ky(10) = cy : kz(10) = cz + xx
        kx(11) = cx - xx : ky(11) = cy : kz(11) = cz
        kx(12) = cx + xx : ky(12) = cy : kz(12) = cz
        kx(13) = cx : ky(13) = cy - xx : kz(13) = cz
        kx(14) = cx : ky(14) = cy + xx : kz(14) = cz

        For h = 0 To 10
            ' Eleven points at 0, 9, ..., 90 degrees on the y minus side: x runs from cx + xx down
            ' to cx - xx and z from cz up to cz + zz, so point 15 lands on corner 6 and point 25
            ' on corner 5. Example with xx and zz 100 and h 5 (45°): x = 200 + 200 × 0.7071 ≈ 341
            ' and z = 300 + 100 × 0.7071 ≈ 371.
            kx(h + 15) = CInt(cx - xx + 2 * xx * Math.Cos(h * 9 / 180 * Math.PI))
            ky(h + 15) = cy - yy
            kz(h + 15) = CInt(cz + zz * Math.Sin(h * 9 / 180 * Math.PI))
        Next
        For h = 0 To 10
            ' The same arc on the y plus side runs from corner 7 (point 26) to corner 8 (point
            ' 36), so point 26 + k sits opposite point 15 + k.
            kx(h + 26) = CInt(cx - xx + 2 * xx * Math.Cos(h * 9 / 180 * Math.PI))
            ky(h + 26) = cy + yy
            kz(h + 26) = CInt(cz + zz * Math.Sin(h * 9 / 180 * Math.PI))
        Next

        Dim zzz As Integer = CInt(Val(TextBox1.Text)) ' 回転する軸を保存
        Dim xxx As Integer = CInt(Val(TextBox2.Text))
        Dim yyy As Integer = CInt(Val(TextBox3.Text))
        ' The loops run to 36 here so that the arc points are rotated together with the corners.
        For n = 1 To 36
            a = Me.zturn(x(0), y(0), z(0), kx(n), ky(n), kz(n), zzz)
            x(n) = a(1) : y(n) = a(2) : z(n) = a(3)
        Next
        For n = 1 To 36
            b = xturn(x(0), y(0), z(0), x(n), y(n), z(n), xxx)
            x(n) = b(1) : y(n) = b(2) : z(n) = b(3)
        Next
        For n = 1 To 36
            c = yturn(x(0), y(0), z(0), x(n), y(n), z(n), yyy)
            x(n) = c(1) : y(n) = c(2) : z(n) = c(3)
        Next
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        Dim ts(10), ts2(10) As Point
        For i = 0 To 10
            ts(i).X = CInt(x(i + 15)) : ts(i).Y = CInt(y(i + 15))
        Next
        For i = 0 To 10
            ts2(i).X = CInt(x(i + 26)) : ts2(i).Y = CInt(y(i + 26))
        Next
        ' DrawCurve lays a smooth spline through the eleven rotated arc points instead of straight
        ' segments.
        g.DrawCurve(pen2b, ts)
        g.DrawCurve(pen2b, ts2)
        g.DrawLine(pen2b, CInt(x(1)), CInt(y(1)), CInt(x(2)), CInt(y(2)))
        g.DrawLine(pen2b, CInt(x(2)), CInt(y(2)), CInt(x(3)), CInt(y(3)))
        g.DrawLine(pen2b, CInt(x(3)), CInt(y(3)), CInt(x(4)), CInt(y(4)))
        g.DrawLine(pen2b, CInt(x(4)), CInt(y(4)), CInt(x(1)), CInt(y(1)))

        g.DrawLine(pen2b, CInt(x(5)), CInt(y(5)), CInt(x(6)), CInt(y(6)))
        g.DrawLine(pen2b, CInt(x(6)), CInt(y(6)), CInt(x(7)), CInt(y(7)))
        g.DrawLine(pen2b, CInt(x(7)), CInt(y(7)), CInt(x(8)), CInt(y(8)))
        g.DrawLine(pen2b, CInt(x(8)), CInt(y(8)), CInt(x(5)), CInt(y(5)))

        g.DrawLine(pen2b, CInt(x(1)), CInt(y(1)), CInt(x(5)), CInt(y(5)))
        g.DrawLine(pen2b, CInt(x(2)), CInt(y(2)), CInt(x(6)), CInt(y(6)))
        g.DrawLine(pen2b, CInt(x(3)), CInt(y(3)), CInt(x(7)), CInt(y(7)))
        g.DrawLine(pen2b, CInt(x(4)), CInt(y(4)), CInt(x(8)), CInt(y(8)))

        Dim r(3), r2(3), r3(3), r4(3), r5(3), r6(3) As Point
        For i = 0 To 3
            r(i).X = CInt(x(i + 1)) : r(i).Y = CInt(y(i + 1))
        Next
        For i = 0 To 3
            r2(i).X = CInt(x(i + 5)) : r2(i).Y = CInt(y(i + 5))
        Next
        r3(0).X = CInt(x(1)) : r3(0).Y = CInt(y(1))
        r3(1).X = CInt(x(4)) : r3(1).Y = CInt(y(4))
        r3(2).X = CInt(x(8)) : r3(2).Y = CInt(y(8))
        r3(3).X = CInt(x(5)) : r3(3).Y = CInt(y(5))
        r4(0).X = CInt(x(2)) : r4(0).Y = CInt(y(2))
        r4(1).X = CInt(x(3)) : r4(1).Y = CInt(y(3))
        r4(2).X = CInt(x(7)) : r4(2).Y = CInt(y(7))
        r4(3).X = CInt(x(6)) : r4(3).Y = CInt(y(6))

        r5(0).X = CInt(x(1)) : r5(0).Y = CInt(y(1))
        r5(1).X = CInt(x(2)) : r5(1).Y = CInt(y(2))
        r5(2).X = CInt(x(6)) : r5(2).Y = CInt(y(6))
        r5(3).X = CInt(x(5)) : r5(3).Y = CInt(y(5))
        r6(0).X = CInt(x(4)) : r6(0).Y = CInt(y(4))
        r6(1).X = CInt(x(3)) : r6(1).Y = CInt(y(3))
        r6(2).X = CInt(x(7)) : r6(2).Y = CInt(y(7))
        r6(3).X = CInt(x(8)) : r6(3).Y = CInt(y(8))

        Dim ts3(3), ts4(3), ts5(3), ts6(3), ts7(3), ts8(3), ts9(3), ts10(3), ts11(3), ts12(3) As Point
        ' Each strip joins arc point 15 + k, its partner 26 + k, the next partner 27 + k and 16 +
        ' k, for k from 0 to 9. The ten quads make up the curved surface and are filled before any
        ' face choice, so the chosen faces cover them.
        ts3(0).X = CInt(x(15)) : ts3(0).Y = CInt(y(15))
        ts3(1).X = CInt(x(26)) : ts3(1).Y = CInt(y(26))
        ts3(2).X = CInt(x(27)) : ts3(2).Y = CInt(y(27))
        ts3(3).X = CInt(x(16)) : ts3(3).Y = CInt(y(16))
        g.FillPolygon(Brushes.Aqua, ts3)
        ts4(0).X = CInt(x(16)) : ts4(0).Y = CInt(y(16))
        ts4(1).X = CInt(x(27)) : ts4(1).Y = CInt(y(27))
        ts4(2).X = CInt(x(28)) : ts4(2).Y = CInt(y(28))
        ts4(3).X = CInt(x(17)) : ts4(3).Y = CInt(y(17))
        g.FillPolygon(Brushes.Aqua, ts4)
        ts5(0).X = CInt(x(17)) : ts5(0).Y = CInt(y(17))
        ts5(1).X = CInt(x(28)) : ts5(1).Y = CInt(y(28))
        ts5(2).X = CInt(x(29)) : ts5(2).Y = CInt(y(29))
        ts5(3).X = CInt(x(18)) : ts5(3).Y = CInt(y(18))
        g.FillPolygon(Brushes.Aqua, ts5)
        ts6(0).X = CInt(x(18)) : ts6(0).Y = CInt(y(18))
        ts6(1).X = CInt(x(29)) : ts6(1).Y = CInt(y(29))
        ts6(2).X = CInt(x(30)) : ts6(2).Y = CInt(y(30))
        ts6(3).X = CInt(x(19)) : ts6(3).Y = CInt(y(19))
        g.FillPolygon(Brushes.Aqua, ts6)
        ts7(0).X = CInt(x(19)) : ts7(0).Y = CInt(y(19))
        ts7(1).X = CInt(x(30)) : ts7(1).Y = CInt(y(30))
        ts7(2).X = CInt(x(31)) : ts7(2).Y = CInt(y(31))
        ts7(3).X = CInt(x(20)) : ts7(3).Y = CInt(y(20))
        g.FillPolygon(Brushes.Aqua, ts7)
        ts8(0).X = CInt(x(20)) : ts8(0).Y = CInt(y(20))
        ts8(1).X = CInt(x(31)) : ts8(1).Y = CInt(y(31))
        ts8(2).X = CInt(x(32)) : ts8(2).Y = CInt(y(32))
        ts8(3).X = CInt(x(21)) : ts8(3).Y = CInt(y(21))
        g.FillPolygon(Brushes.Aqua, ts8)
        ts9(0).X = CInt(x(21)) : ts9(0).Y = CInt(y(21))
        ts9(1).X = CInt(x(32)) : ts9(1).Y = CInt(y(32))
        ts9(2).X = CInt(x(33)) : ts9(2).Y = CInt(y(33))
        ts9(3).X = CInt(x(22)) : ts9(3).Y = CInt(y(22))
        g.FillPolygon(Brushes.Aqua, ts9)
        ts10(0).X = CInt(x(22)) : ts10(0).Y = CInt(y(22))
        ts10(1).X = CInt(x(33)) : ts10(1).Y = CInt(y(33))
        ts10(2).X = CInt(x(34)) : ts10(2).Y = CInt(y(34))
        ts10(3).X = CInt(x(23)) : ts10(3).Y = CInt(y(23))
        g.FillPolygon(Brushes.Aqua, ts10)
        ts11(0).X = CInt(x(23)) : ts11(0).Y = CInt(y(23))
        ts11(1).X = CInt(x(34)) : ts11(1).Y = CInt(y(34))
        ts11(2).X = CInt(x(35)) : ts11(2).Y = CInt(y(35))
        ts11(3).X = CInt(x(24)) : ts11(3).Y = CInt(y(24))
        g.FillPolygon(Brushes.Aqua, ts11)
        ts12(0).X = CInt(x(24)) : ts12(0).Y = CInt(y(24))
        ts12(1).X = CInt(x(35)) : ts12(1).Y = CInt(y(35))
        ts12(2).X = CInt(x(36)) : ts12(2).Y = CInt(y(36))
        ts12(3).X = CInt(x(25)) : ts12(3).Y = CInt(y(25))
        g.FillPolygon(Brushes.Aqua, ts12)
        g.FillPolygon(Brushes.Aqua, r2)

        Dim tr(11), tr2(11) As Point
        For i = 0 To 10
            ' tr follows the y minus arc from corner 6 to corner 5 and closes through corner 1.
            ' Filled together with r5 (1-2-6-5), it covers the whole side face including the
            ' region under the arc. tr2 does the same on the y plus side with corner 4 and r6.
            tr(i).X = CInt(x(15 + i)) : tr(i).Y = CInt(y(15 + i))
        Next
        tr(11).X = CInt(x(1)) : tr(11).Y = CInt(y(1))
        For i = 0 To 10
            tr2(i).X = CInt(x(26 + i)) : tr2(i).Y = CInt(y(26 + i))
        Next
        tr2(11).X = CInt(x(4)) : tr2(11).Y = CInt(y(4))

        'グラフ表示
        If z(9) > z(10) Then
            g.FillPolygon(Brushes.Red, r)
        Else
            g.FillPolygon(Brushes.Aqua, r2)
        End If
        If z(11) > z(12) Then
            g.FillPolygon(Brushes.Green, r3)
        Else
            g.FillPolygon(Brushes.Aqua, r4)
        End If
        If z(13) > z(14) Then
            ' The side face is painted as two polygons in the same colour, one with straight edges
            ' and one that follows the arc.
            g.FillPolygon(Brushes.Violet, r5)
            g.FillPolygon(Brushes.Violet, tr)
        Else
            g.FillPolygon(Brushes.Yellow, r6)
            g.FillPolygon(Brushes.Yellow, tr2)
        End If
        PictureBox1.Image = img
    End Sub

    '空間点を座標変換
    Public Function zturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, an As Integer) As Integer()
        ' Rotates (xx, yy, zz) by an degrees about the line parallel to z through (xx0, yy0),
        ' turning x toward y, and passes z through. The result is in th(1) to th(3). Example with
        ' centre (300, 300), point (400, 300) and an 90: x = 300 + 100 × cos 90° ≈ 300 and y = 300
        ' + 100 × 1 = 400. CInt rounds to the nearest integer, with halves going to even.
        Dim x, y, z As Integer
        Dim th(3) As Integer
        'オイラー角で回転  
        x = CInt((xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) - (yy - yy0) * Math.Sin(an * Math.PI / 180)))
        y = CInt((yy0 + (xx - xx0) * Math.Sin(an * Math.PI / 180) + (yy - yy0) * Math.Cos(an * Math.PI / 180)))
        z = zz
        th(1) = x
        th(2) = y
        th(3) = z
        Return th
    End Function
    ''' <summary>
    ''' Rotates about the line parallel to x through (yy0, zz0), turning y toward z. The locals are
    ''' swapped: local x receives the new z and local z the unchanged x. th is filled so the caller
    ''' still gets x, y, z in th(1), th(2), th(3). Example with y 400, z 300 around 300, 300 and an
    ''' 90: y ≈ 300 and the new z is 400.
    ''' </summary>
    Public Function xturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim x, y, z As Integer
        Dim th(3) As Integer
        'オイラー角で回転  
        y = CInt(yy0 + (yy - yy0) * Math.Cos(an * Math.PI / 180) - (zz - zz0) * Math.Sin(an * Math.PI / 180))
        x = CInt(zz0 + (yy - yy0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180))
        z = xx
        th(1) = z
        th(2) = y
        th(3) = x
        Return th
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Form2 is used through its default instance, which Form61_Closed also closes.
        Form2.Show()
    End Sub
    ''' <summary>
    ''' Rotates about the line parallel to y through (xx0, zz0), with the sines signed so that a
    ''' positive angle turns z toward x. Locals y and z are swapped again, and th(1) to th(3) still
    ''' come back as x, y, z. Example with x 400, z 300 around 300, 300 and an 90: x ≈ 300 and the
    ''' new z = 300 − 100 = 200.
    ''' </summary>
    Function yturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim x, y, z As Integer
        Dim th(3) As Integer
        'オイラー角で回転  
        x = CInt(xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) + (zz - zz0) * Math.Sin(an * Math.PI / 180))
        y = CInt(zz0 - (xx - xx0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180))
        z = yy
        th(1) = x
        th(2) = z
        th(3) = y
        Return th
    End Function

    Private Sub VScrollBar1_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar1.ValueChanged
        ' The text box is written first because the redraw reads the angle back from TextBox1, not
        ' from the scroll bar. With no Case Else, nothing is drawn while monnum is 0.
        TextBox1.Text = CStr(VScrollBar1.Value)
        Select Case monnum
            Case 1
                idou()
            Case 2
                idou2()
            Case 3
                idou3()
            Case 4
                idou4()
        End Select
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        monnum = 3
        Call idou3()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        monnum = 4
        Call idou4()
    End Sub

    Private Sub VScrollBar2_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar2.ValueChanged
        ' Same pattern for the angle about x, kept in TextBox2.
        TextBox2.Text = CStr(VScrollBar2.Value)
        Select Case monnum
            Case 1
                idou()
            Case 2
                idou2()
            Case 3
                idou3()
            Case 4
                idou4()
        End Select
    End Sub

    Private Sub VScrollBar3_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar3.ValueChanged
        ' Same pattern for the angle about y, kept in TextBox3.
        TextBox3.Text = CStr(VScrollBar3.Value)
        Select Case monnum
            Case 1
                idou()
            Case 2
                idou2()
            Case 3
                idou3()
            Case 4
                idou4()
        End Select
    End Sub

    Private Sub VScrollBar4_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar4.ValueChanged
        ' TextBox4 is xx, which also sets the arc width in idou4 and the marker distance that
        ' decides the face choice.
        TextBox4.Text = CStr(VScrollBar4.Value)
        Select Case monnum
            Case 1
                idou()
            Case 2
                idou2()
            Case 3
                idou3()
            Case 4
                idou4()
        End Select
    End Sub

    ''' <summary>
    ''' Only keystrokes are filtered, and only in TextBox1-4. A "-" may be typed anywhere in the
    ''' text. The redraws read the boxes with Val, which takes an empty box or a lone "-" as 0 and
    ''' stops at a "-" inside the digits.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) _
Handles TextBox1.KeyPress, TextBox2.KeyPress, _
        TextBox3.KeyPress, TextBox4.KeyPress
        '押されたキーが0～9、BackSpace、-以外のときは、イベントをキャンセルする
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso
            e.KeyChar <> ControlChars.Back AndAlso
            e.KeyChar <> "-"c Then
            e.Handled = True
        Else
        End If
    End Sub

    Private Sub Form61_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Starting half-extents of 100 make the box span 200 to 400 around the centre; the angle
        ' boxes are not set here.
        TextBox4.Text = CStr(100)
        TextBox7.Text = CStr(100)
        TextBox8.Text = CStr(100)
    End Sub

    Private Sub Form61_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Form2.Close()
    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        'ダイアログボックスを表示する
        Dim result As DialogResult = MessageBox.Show("クリックボードにコピーしますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If (result = DialogResult.Yes) Then
            With PictureBox1
                If Not (.Image Is Nothing) Then
                    ' The True argument keeps the image on the clipboard after the application
                    ' exits.
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With
            MessageBox.Show("クリックボードにコピーしました。")
        Else
        End If
    End Sub

    Private Sub VScrollBar7_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar7.ValueChanged
        ' TextBox7 is zz, the half-height, which in idou4 is also the height of the arcs.
        TextBox7.Text = CStr(VScrollBar7.Value)
        Select Case monnum
            Case 1
                idou()
            Case 2
                idou2()
            Case 3
                idou3()
            Case 4
                idou4()
        End Select
    End Sub

    Private Sub VScrollBar8_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar8.ValueChanged
        ' TextBox8 is yy, the half-depth, which in idou4 also sets how far apart the two arcs are.
        TextBox8.Text = CStr(VScrollBar8.Value)
        Select Case monnum
            Case 1
                idou()
            Case 2
                idou2()
            Case 3
                idou3()
            Case 4
                idou4()
        End Select
    End Sub

End Class
