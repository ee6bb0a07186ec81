' Builds randomized solid-geometry exercises: a triangular prism, a point-symmetric hexagonal
' prism, a frustum, a frustum with a conical hole, a cut cuboid and a three-tier stack of cubes.
' Each is drawn as a labelled line figure on one shared 600×600 bitmap, and its surface area and
' volume are computed. Every generator sets monnum and writes its answers into fixed slots of
' monkota, which the answer button later reads to fill a small answer bitmap. Problems 5 and 6
' build integer 3D points around (300, 300, 300), turn them with zturn, xturn and yturn in that
' order and draw only x and y; the others place 2D points directly. senho and rkaku3 add dimension
' curves and right-angle marks to the same bitmap, and Button8 runs all six generators in turn,
' copying the shared bitmap into a large sheet after each because the next call overwrites it.
Imports System.Drawing.Drawing2D

Public Class Form31
    ''' <summary>
    ''' Worksheet bitmap filled by Button8: three rows 645 pixels apart, each holding two 480×480
    ''' copies of the problem bitmap, so the last row ends at 100 + 1290 + 480 = 1870, inside the
    ''' 1935-pixel height.
    ''' </summary>
    Public canvas As New Bitmap(1300, 1935)
    Public gc As Graphics = Graphics.FromImage(canvas)
    ''' <summary>
    ''' Problem bitmap shared by all six generators. Each one paints it white and redraws, so it
    ''' holds the figure of the latest call and has to be copied out, as Button8 does, before the
    ''' next generator runs.
    ''' </summary>
    Dim img As New Bitmap(600, 600)
    Dim g As Graphics = Graphics.FromImage(img)
    ''' <summary>
    ''' Second bitmap; senhog2 draws on it through g2.
    ''' </summary>
    Dim img2 As New Bitmap(600, 600)
    Dim g2 As Graphics = Graphics.FromImage(img2)
    ''' <summary>
    ''' Answer panel. Button7 and pbun write to it through g3, and mon1 to mon4 blank it so that an
    ''' old answer does not stay beside a new figure.
    ''' </summary>
    Dim img3 As New Bitmap(180, 320)
    Dim g3 As Graphics = Graphics.FromImage(img3)
    ''' <summary>
    ''' fnt is used for problem text and answer values, fnts for captions, fntt for the small
    ''' exponent after cm, and fnt1 and fnte for the labels senho writes.
    ''' </summary>
    Dim fnts As New Font("ＭＳ 明朝", 16)
    Dim fnt As New Font("ＭＳ 明朝", 24)
    Dim fntc As New Font("Times New Roman", 26)
    Dim fntcc As New Font("Times New Roman", 26, FontStyle.Italic)
    Dim fnt1 As New Font("ＭＳ Ｐゴシック", 20)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)
    Dim fnte As New Font("Times New Roman", 32, FontStyle.Italic)
    ''' <summary>
    ''' pen2b draws visible edges and the fraction bar in pbun; pen1b draws thin auxiliary lines and
    ''' the right-angle marks.
    ''' </summary>
    Dim pen1b As New Pen(Color.Black, 1)
    Dim pen2b As New Pen(Color.Black, 2)
    Dim pen3b As New Pen(Color.Black, 3)
    Dim pen4b As New Pen(Color.Black, 4)
    ''' <summary>
    ''' Dashed pen for hidden edges. Its DashPattern is shared state: mon4 switches it to a dash-dot
    ''' pattern, so each generator sets {5, 5, 5, 5} again before it draws.
    ''' </summary>
    Dim hpen As New Pen(Color.Black, 1)
    ''' <summary>
    ''' Dashed pen for the dimension curves; senho and senhog2 set its pattern on every call.
    ''' </summary>
    Dim npen As New Pen(Color.Black, 1)
    Dim pen1r As New Pen(Color.Red, 1)
    ''' <summary>
    ''' One generator shared by every random choice, so sizes and angles differ from call to call.
    ''' </summary>
    Dim rnd As New Random

    ''' <summary>
    ''' Answer slots written by the generators and read by Button7: 1–2 triangular prism, 3–4
    ''' hexagonal prism, 5–6 frustum and 7–8 holed frustum (both as coefficients of π), 9–10
    ''' numerator and denominator of the cut cuboid's volume, 11–12 cube stack.
    ''' </summary>
    Public monkota(15) As Integer
    ''' <summary>
    ''' Number of the last problem generated, 1 to 6. It starts at 0, and Button7's Select Case has
    ''' no branch for 0, so before any problem exists it shows a blank panel.
    ''' </summary>
    Public monnum As Integer
    ''' <summary>
    ''' mon5 copies its four pixel half-extents hen1 to hen4 here.
    ''' </summary>
    Public pr1, pr2, pr3, pr4 As Integer
    ''' <summary>
    ''' mon5 copies its three turn angles here (-30, -67 and 0).
    ''' </summary>
    Public pa1, pa2, pa3 As Integer

    ''' <summary>
    ''' Each of Button1 to Button6 regenerates one problem and then sets the two extra buttons.
    ''' Among these handlers Button5 alone shows Button10 and Button6 alone shows Button11, so each
    ''' extra button appears only next to its own figure.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        mon1()
        Button10.Hide()
        Button11.Hide()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        mon2()
        Button10.Hide()
        Button11.Hide()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        mon3()
        Button10.Hide()
        Button11.Hide()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        mon4()
        Button10.Hide()
        Button11.Hide()
    End Sub

    ''' <summary>
    ''' Problem 5, the cut cuboid, is paired with Button10.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        mon5()
        Button10.Show()
        Button11.Hide()
    End Sub

    ''' <summary>
    ''' Problem 6, the cube stack, is paired with Button11.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        mon6()
        Button10.Hide()
        Button11.Show()
    End Sub

    ''' <summary>
    ''' Draws the answers of the problem named by monnum. Labels (表面積 surface area, 体積 volume) go at
    ''' y 0 and 120, values at y 50 and 170 indented 20 pixels, and the unit at x 130. The slots
    ''' read here must match the ones the generator wrote, so any change to the monkota layout has
    ''' to be made in both places.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        g3.FillRectangle(Brushes.White, 0, 0, PictureBox3.Width, PictureBox3.Height)
        Select Case monnum
            Case 1
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                ' The exponent is a separate string in the 12-point font at x 167, just after cm
                ' and slightly lower, so it reads as cm².
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(1).ToString, fnt, Brushes.Black, 20, 50)
                g3.DrawString(monkota(2).ToString, fnt, Brushes.Black, 20, 170)
            Case 2
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(3).ToString, fnt, Brushes.Black, 20, 50)
                g3.DrawString(monkota(4).ToString, fnt, Brushes.Black, 20, 170)
            Case 3
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                ' Problems 3 and 4 store only the coefficient of π, so the symbol is appended here
                ' as text.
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
                g3.DrawString(monkota(8).ToString + "π", fnt, Brushes.Black, 20, 170)
            Case 5
                ' Problem 5 asks only for the volume, so a single label is drawn.
                g3.DrawString("体積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("3", fntt, Brushes.Black, 167, 55)
                ' A denominator of 1 means mon5 found a whole volume. Otherwise pbun draws
                ' monkota(9) over monkota(10) as a stacked fraction, for example 37000 over 3.
                If monkota(10) = 1 Then
                    g3.DrawString(monkota(9).ToString, fnt, Brushes.Black, 20, 50)
                Else
                    pbun(20, 50, monkota(9), monkota(10), False)
                End If
            Case 6
                g3.DrawString("表面積", fnt, Brushes.Black, 0, 0)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 50)
                g3.DrawString("2", fntt, Brushes.Black, 167, 55)
                g3.DrawString("体積", fnt, Brushes.Black, 0, 120)
                g3.DrawString("cm", fnt, Brushes.Black, 130, 170)
                g3.DrawString("3", fntt, Brushes.Black, 167, 175)
                g3.DrawString(monkota(11).ToString, fnt, Brushes.Black, 20, 50)
                g3.DrawString(monkota(12).ToString, fnt, Brushes.Black, 20, 170)
        End Select
        ' Hands the redrawn panel bitmap to PictureBox3.
        PictureBox3.Image = img3
    End Sub

    ''' <summary>
    ''' Problem 6: a stepped stack of cubes, 5×5 then 3×3 then 1×1, with a random edge length hen.
    ''' Four 6×6 grids of points at four heights supply every cube corner. The grids are turned by
    ''' small random angles, and one of eight drawing orders, chosen from those angles, draws the
    ''' visible edges while white-filled outlines cover the hidden ones. The answers go to
    ''' monkota(11) and (12).
    ''' </summary>
    Sub mon6()
        monnum = 6
        ' Index 0 is the rotation centre and 1–144 are four layers of 36 points. The remaining
        ' slots stay 0 but still pass through the turn loops.
        Dim xx(200) As Integer, yy(200) As Integer, zz(200) As Integer
        Dim hanni(3) As Integer
        Dim hanni1(3) As Integer
        Dim hanni2(3) As Integer
        hpen.DashPattern = {5, 5, 5, 5}
        ' Turn about the z axis: -30 to -26 degrees, since Next(0, 5) returns 0 to 4.
        Dim xxan As Integer = -30 + rnd.Next(0, 5)
        ' Turn about the x axis: -110 to -101 degrees.
        Dim yyan As Integer = -110 + rnd.Next(0, 10)
        ' With 0, yturn returns each point unchanged. After the turns this variable is reused in
        ' the drawing code as a row or column number.
        Dim zzan As Integer = 0
        xx(0) = 300
        yy(0) = 300
        zz(0) = 300
        ' Grid spacing in pixels. One cube edge is drawn 80 pixels long whatever hen is.
        Dim aa As Integer = 80
        ' Point numbering: layer L (0–3), row j (0–5) and column i (1–6) give index i + 6j + 36L.
        ' For example, row 5, column 6 of layer 1 is 6 + 30 + 36 = 72.
        For j As Integer = 0 To 5
            For i As Integer = 1 To 6
                ' x = 100 + 80(i - 1), so the columns run 100, 180, ..., 500, centred on 300.
                xx(i + j * 6) = 300 - aa * 2 - aa / 2 + aa * (i - 1)
            Next
        Next
        For j As Integer = 0 To 5
            For i As Integer = 1 To 6
                ' y = 500 - 80j, so the rows run from 500 down to 100.
                yy(i + j * 6) = 300 + aa * 2 + aa / 2 - aa * j
            Next
        Next
        ' Layer 0 is at z = 420 and the next layers at 340, 260 and 180, 80 apart, so the stack is
        ' centred on z = 300 like the rotation centre.
        For i As Integer = 1 To 36
            zz(i) = 300 + aa + aa / 2
        Next
        For j As Integer = 0 To 5
            For i As Integer = 1 To 6
                xx(i + j * 6 + 36) = 300 - aa * 2 - aa / 2 + aa * (i - 1)
            Next
        Next
        For j As Integer = 0 To 5
            For i As Integer = 1 To 6
                yy(i + j * 6 + 36) = 300 + aa * 2 + aa / 2 - aa * j
            Next
        Next
        For i As Integer = 1 To 36
            zz(i + 36) = 300 + aa / 2
        Next
        For j As Integer = 0 To 5
            For i As Integer = 1 To 6
                xx(i + j * 6 + 72) = 300 - aa * 2 - aa / 2 + aa * (i - 1)
            Next
        Next
        For j As Integer = 0 To 5
            For i As Integer = 1 To 6
                yy(i + j * 6 + 72) = 300 + aa * 2 + aa / 2 - aa * j
            Next
        Next
        For i As Integer = 1 To 36
            zz(i + 72) = 300 - aa / 2
        Next
        For j As Integer = 0 To 5
            For i As Integer = 1 To 6
                xx(i + j * 6 + 108) = 300 - aa * 2 - aa / 2 + aa * (i - 1)
            Next
        Next
        For j As Integer = 0 To 5
            For i As Integer = 1 To 6
                yy(i + j * 6 + 108) = 300 + aa * 2 + aa / 2 - aa * j
            Next
        Next
        For i As Integer = 1 To 36
            zz(i + 108) = 300 - aa / 2 - aa
        Next
        'z軸中心回転
        For i As Integer = 1 To 200
            ' Each turn rotates about a line through point 0, which is itself never moved. The
            ' passes run in the order z, x, y, each reading the previous pass's output, and the
            ' returned array uses indices 1 to 3 for x, y and z.
            hanni = zturn(xx(0), yy(0), zz(0), xx(i), yy(i), zz(i), xxan)
            xx(i) = hanni(1)
            yy(i) = hanni(2)
            zz(i) = hanni(3)
        Next
        'x軸中心回転
        For i As Integer = 1 To 200
            hanni1 = xturn(xx(0), yy(0), zz(0), xx(i), yy(i), zz(i), yyan)
            xx(i) = hanni1(1)
            yy(i) = hanni1(2)
            zz(i) = hanni1(3)
        Next
        'y軸中心回転
        For i As Integer = 1 To 200
            hanni2 = yturn(xx(0), yy(0), zz(0), xx(i), yy(i), zz(i), zzan)
            xx(i) = hanni2(1)
            yy(i) = hanni2(2)
            zz(i) = hanni2(3)
        Next
        ' Edge of one cube in cm, 1 to 20.
        Dim hen As Integer = rnd.Next(1, 21)
        ' Surface area in units of hen²: the top and bottom views each show 5×5 = 25 squares, and
        ' each of the four sides shows 5 + 3 + 1 = 9, giving 50 + 36 = 86. For example, hen = 2
        ' gives 344.
        Dim menseki As Integer = 86 * hen * hen
        monkota(11) = menseki
        ' Volume: 25 + 9 + 1 = 35 cubes. For example, hen = 2 gives 280.
        Dim tikei As Integer = hen * hen * hen * 35
        monkota(12) = tikei
        ' Only xx and yy are used from here on; dropping z makes the picture a parallel projection
        ' of the turned points.
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("１辺が" & hen & "cmの立方体を図のように積み上", fnt, Brushes.Black, 0, 0)
        g.DrawString("げた。1つの立体とみて表面積と体積を", fnt, Brushes.Black, 0, 40)
        g.DrawString("求めなさい。", fnt, Brushes.Black, 0, 80)
        ' Caption at y 520 giving the number of cubes along one edge of each tier.
        g.DrawString("1段目1辺5個,2段目1辺3個,3段目1辺1個", fnts, Brushes.Black, 0, 520)
        ' View number from the two turn angles: the x-axis angle chooses between views 1–4 and
        ' 5–8, and the z-axis angle chooses within that group. For example, xxan = -28 and yyan =
        ' -105 fall in -90 To -1 and -190 To -91, giving ban = 1. An angle outside -190 to 190
        ' leaves ban at 0, which matches no view below.
        Dim ban As Integer
        Select Case yyan
            Case -190 To -91
                Select Case xxan
                    Case -190 To -91
                        ban = 2
                    Case -90 To -1
                        ban = 1
                    Case 0 To 89
                        ban = 4
                    Case 90 To 190
                        ban = 3
                End Select
            Case -90 To -1
                Select Case xxan
                    Case -190 To -91
                        ban = 7
                    Case -90 To -1
                        ban = 8
                    Case 0 To 89
                        ban = 5
                    Case 90 To 190
                        ban = 6
                End Select
            Case 0 To 89
                Select Case xxan
                    Case -190 To -91
                        ban = 2
                    Case -90 To -1
                        ban = 1
                    Case 0 To 89
                        ban = 4
                    Case 90 To 190
                        ban = 3
                End Select
            Case 90 To 190
                Select Case xxan
                    Case -190 To -91
                        ban = 7
                    Case -90 To -1
                        ban = 8
                    Case 0 To 89
                        ban = 5
                    Case 90 To 190
                        ban = 6
                End Select
        End Select
        ' Each view draws one block's edges, then white-fills the outline of the next block to
        ' erase earlier lines that block hides, then draws that block, and so on. Views 1–4 go
        ' from the bottom block up and views 5–8 from the top block down. Within a view, the loops
        ' pick which grid row and column form the visible side faces.
        Select Case ban
            Case 1
                ' View 1, bottom block (layers 0 and 1, the full 6×6 points): its visible side
                ' edges lie along row 5 and column 6 of layer 0.
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + 5 * 6 + j * 6), yy(i + 5 * 6 + j * 6), xx(i + 1 + 5 * 6 + j * 6), yy(i + 1 + 5 * 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 6 To 6
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 6 + j * 6), yy(i + 6 + j * 6))
                    Next
                Next
                ' The whole grid of layer 1 is drawn, showing the face the bottom block shares
                ' with the middle tier, with its 25 squares.
                For j As Integer = 0 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 1 + j * 6 + 36), yy(i + 1 + j * 6 + 36))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 6
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 6 + j * 6 + 36), yy(i + 6 + j * 6 + 36))
                    Next
                Next
                ' zzan now means a row: these are the six vertical edges joining row 5 of layer 0
                ' to the same points on layer 1 (index + 36).
                zzan = 5
                For i As Integer = 1 To 6
                    g.DrawLine(pen2b, xx(i + 6 * zzan), yy(i + 6 * zzan), xx(i + 36 + 6 * zzan), yy(i + 36 + 6 * zzan))
                Next
                ' zzan = 6 selects column 6: edges from 6 + 6j to 42 + 6j.
                zzan = 6
                For j As Integer = 0 To 5
                    g.DrawLine(pen2b, xx(zzan + 6 * j), yy(zzan + 6 * j), xx(zzan + 36 + 6 * j), yy(zzan + 36 + 6 * j))
                Next

                ' Outline of the middle block, which spans columns 2–5 and rows 1–4: points 47, 65
                ' and 62 on layer 1 and 83, 80 and 98 on layer 2. Filling it white removes the
                ' bottom block's lines it covers; the last point repeats the first, which
                ' FillPolygon would close anyway.
                Dim shomen(6) As Point
                shomen(0) = New Point(xx(65), yy(65))
                shomen(1) = New Point(xx(47), yy(47))
                shomen(2) = New Point(xx(83), yy(83))
                shomen(3) = New Point(xx(80), yy(80))
                shomen(4) = New Point(xx(98), yy(98))
                shomen(5) = New Point(xx(62), yy(62))
                shomen(6) = New Point(xx(65), yy(65))
                g.FillPolygon(Brushes.White, shomen)
                ' Offset 43 = 36 + 7 is row 1, column 2 of layer 1, the middle block's first
                ' corner, so i + 6j + 43 walks its 4×4 footprint. Row 3 and column 4 of that
                ' footprint are its visible sides here.
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + 3 * 6 + j * 6 + 43), yy(i + 3 * 6 + j * 6 + 43), xx(i + 1 + 3 * 6 + j * 6 + 43), yy(i + 1 + 3 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 4 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 43), yy(i + j * 6 + 43), xx(i + 6 + j * 6 + 43), yy(i + 6 + j * 6 + 43))
                    Next
                Next
                ' Offset 79 = 72 + 7 is the same corner on layer 2; the middle block's whole face
                ' on layer 2 is drawn.
                For j As Integer = 0 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 1 + j * 6 + 79), yy(i + 1 + j * 6 + 79))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 6 + j * 6 + 79), yy(i + 6 + j * 6 + 79))
                    Next
                Next
                ' Vertical edges of the middle block between layers 1 and 2 (from offset 43 to
                ' offset 79), along footprint row 3 and then column 4.
                zzan = 3
                For i As Integer = 1 To 4
                    g.DrawLine(pen2b, xx(i + 43 + 6 * zzan), yy(i + 43 + 6 * zzan), xx(i + 79 + 6 * zzan), yy(i + 79 + 6 * zzan))
                Next
                zzan = 4
                For j As Integer = 0 To 3
                    g.DrawLine(pen2b, xx(zzan + 43 + 6 * j), yy(zzan + 43 + 6 * j), xx(zzan + 79 + 6 * j), yy(zzan + 79 + 6 * j))
                Next

                ' Outline of the top block. Offset 86 = 72 + 14 is row 2, column 3 of layer 2, and
                ' 122 = 108 + 14 is the same spot on layer 3; the 2×2 footprint is a single cube.
                Dim taimen(5) As Point
                taimen(0) = New Point(xx(94), yy(94))
                taimen(1) = New Point(xx(88), yy(88))
                taimen(2) = New Point(xx(124), yy(124))
                taimen(3) = New Point(xx(123), yy(123))
                taimen(4) = New Point(xx(129), yy(129))
                taimen(5) = New Point(xx(93), yy(93))
                g.FillPolygon(Brushes.White, taimen)

                ' Edges of the top cube in the same pattern, with footprint row 1 and column 2 as
                ' its visible sides.
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 1 * 6 + j * 6 + 86), yy(i + 1 * 6 + j * 6 + 86), xx(i + 1 + 1 * 6 + j * 6 + 86), yy(i + 1 + 1 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 2 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 86), yy(i + j * 6 + 86), xx(i + 6 + j * 6 + 86), yy(i + 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 1
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 1 + j * 6 + 122), yy(i + 1 + j * 6 + 122))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 6 + j * 6 + 122), yy(i + 6 + j * 6 + 122))
                    Next
                Next
                zzan = 1
                For i As Integer = 1 To 2
                    g.DrawLine(pen2b, xx(i + 86 + 6 * zzan), yy(i + 86 + 6 * zzan), xx(i + 122 + 6 * zzan), yy(i + 122 + 6 * zzan))
                Next
                zzan = 2
                For j As Integer = 0 To 1
                    g.DrawLine(pen2b, xx(zzan + 86 + 6 * j), yy(zzan + 86 + 6 * j), xx(zzan + 122 + 6 * j), yy(zzan + 122 + 6 * j))
                Next

            ' View 2 uses the same order as view 1, with row 0 and column 6 as the visible sides
            ' of the bottom block and footprint row 0 and column 4 for the middle block.
            Case 2
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6), yy(i + 0 * 6 + j * 6), xx(i + 1 + 0 * 6 + j * 6), yy(i + 1 + 0 * 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 6 To 6
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 6 + j * 6), yy(i + 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 1 + j * 6 + 36), yy(i + 1 + j * 6 + 36))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 6
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 6 + j * 6 + 36), yy(i + 6 + j * 6 + 36))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 6
                    g.DrawLine(pen2b, xx(i + 6 * zzan), yy(i + 6 * zzan), xx(i + 36 + 6 * zzan), yy(i + 36 + 6 * zzan))
                Next
                zzan = 6
                For j As Integer = 0 To 5
                    g.DrawLine(pen2b, xx(zzan + 6 * j), yy(zzan + 6 * j), xx(zzan + 36 + 6 * j), yy(zzan + 36 + 6 * j))
                Next
                ' Middle-block outline for this view, built from the same six footprint corners in
                ' a different order.
                Dim shomen(6) As Point
                shomen(0) = New Point(xx(47), yy(47))
                shomen(1) = New Point(xx(65), yy(65))
                shomen(2) = New Point(xx(101), yy(101))
                shomen(3) = New Point(xx(98), yy(98))
                shomen(4) = New Point(xx(80), yy(80))
                shomen(5) = New Point(xx(44), yy(44))
                shomen(6) = New Point(xx(47), yy(47))
                g.FillPolygon(Brushes.White, shomen)

                For j As Integer = 0 To 0
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 43), yy(i + 0 * 6 + j * 6 + 43), xx(i + 1 + 0 * 6 + j * 6 + 43), yy(i + 1 + 0 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 4 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 43), yy(i + j * 6 + 43), xx(i + 6 + j * 6 + 43), yy(i + 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 1 + j * 6 + 79), yy(i + 1 + j * 6 + 79))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 6 + j * 6 + 79), yy(i + 6 + j * 6 + 79))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 4
                    g.DrawLine(pen2b, xx(i + 43 + 6 * zzan), yy(i + 43 + 6 * zzan), xx(i + 79 + 6 * zzan), yy(i + 79 + 6 * zzan))
                Next
                zzan = 4
                For j As Integer = 0 To 3
                    g.DrawLine(pen2b, xx(zzan + 43 + 6 * j), yy(zzan + 43 + 6 * j), xx(zzan + 79 + 6 * j), yy(zzan + 79 + 6 * j))
                Next

                Dim taimen(5) As Point
                taimen(0) = New Point(xx(88), yy(88))
                taimen(1) = New Point(xx(94), yy(94))
                taimen(2) = New Point(xx(130), yy(130))
                taimen(3) = New Point(xx(129), yy(129))
                taimen(4) = New Point(xx(123), yy(123))
                taimen(5) = New Point(xx(87), yy(87))
                g.FillPolygon(Brushes.White, taimen)

                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 1 + 0 * 6 + j * 6 + 86), yy(i + 1 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 2 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 86), yy(i + j * 6 + 86), xx(i + 6 + j * 6 + 86), yy(i + 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 1
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 1 + j * 6 + 122), yy(i + 1 + j * 6 + 122))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 6 + j * 6 + 122), yy(i + 6 + j * 6 + 122))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 2
                    g.DrawLine(pen2b, xx(i + 86 + 6 * zzan), yy(i + 86 + 6 * zzan), xx(i + 122 + 6 * zzan), yy(i + 122 + 6 * zzan))
                Next
                zzan = 2
                For j As Integer = 0 To 1
                    g.DrawLine(pen2b, xx(zzan + 86 + 6 * j), yy(zzan + 86 + 6 * j), xx(zzan + 122 + 6 * j), yy(zzan + 122 + 6 * j))
                Next
            ' View 3: the visible sides lie on row 0 and column 1 of each block's footprint.
            Case 3
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6), yy(i + 0 * 6 + j * 6), xx(i + 1 + 0 * 6 + j * 6), yy(i + 1 + 0 * 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6), yy(i + 0 * 6 + j * 6), xx(i + 6 + 0 * 6 + j * 6), yy(i + 6 + 0 * 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 1 + j * 6 + 36), yy(i + 1 + j * 6 + 36))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 6
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 6 + j * 6 + 36), yy(i + 6 + j * 6 + 36))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 6
                    g.DrawLine(pen2b, xx(i + 6 * zzan), yy(i + 6 * zzan), xx(i + 36 + 6 * zzan), yy(i + 36 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 5
                    g.DrawLine(pen2b, xx(zzan + 6 * j), yy(zzan + 6 * j), xx(zzan + 36 + 6 * j), yy(zzan + 36 + 6 * j))
                Next
                zzan = 6

                Dim shomen(6) As Point
                shomen(0) = New Point(xx(44), yy(44))
                shomen(1) = New Point(xx(47), yy(47))
                shomen(2) = New Point(xx(83), yy(83))
                shomen(3) = New Point(xx(101), yy(101))
                shomen(4) = New Point(xx(98), yy(98))
                shomen(5) = New Point(xx(62), yy(62))
                shomen(6) = New Point(xx(44), yy(44))
                g.FillPolygon(Brushes.White, shomen)

                For j As Integer = 0 To 0
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 43), yy(i + 0 * 6 + j * 6 + 43), xx(i + 1 + 0 * 6 + j * 6 + 43), yy(i + 1 + 0 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 43), yy(i + j * 6 + 43), xx(i + 6 + j * 6 + 43), yy(i + 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 1 + j * 6 + 79), yy(i + 1 + j * 6 + 79))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 6 + j * 6 + 79), yy(i + 6 + j * 6 + 79))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 4
                    g.DrawLine(pen2b, xx(i + 43 + 6 * zzan), yy(i + 43 + 6 * zzan), xx(i + 79 + 6 * zzan), yy(i + 79 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 3
                    g.DrawLine(pen2b, xx(zzan + 43 + 6 * j), yy(zzan + 43 + 6 * j), xx(zzan + 79 + 6 * j), yy(zzan + 79 + 6 * j))
                Next
                Dim taimen(5) As Point
                taimen(0) = New Point(xx(87), yy(87))
                taimen(1) = New Point(xx(88), yy(88))
                taimen(2) = New Point(xx(124), yy(124))
                taimen(3) = New Point(xx(130), yy(130))
                taimen(4) = New Point(xx(129), yy(129))
                taimen(5) = New Point(xx(93), yy(93))
                g.FillPolygon(Brushes.White, taimen)

                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 1 + 0 * 6 + j * 6 + 86), yy(i + 1 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 6 + 0 * 6 + j * 6 + 86), yy(i + 6 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 1
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 1 + j * 6 + 122), yy(i + 1 + j * 6 + 122))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 6 + j * 6 + 122), yy(i + 6 + j * 6 + 122))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 2
                    g.DrawLine(pen2b, xx(i + 86 + 6 * zzan), yy(i + 86 + 6 * zzan), xx(i + 122 + 6 * zzan), yy(i + 122 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 1
                    g.DrawLine(pen2b, xx(zzan + 86 + 6 * j), yy(zzan + 86 + 6 * j), xx(zzan + 122 + 6 * j), yy(zzan + 122 + 6 * j))
                Next
            ' View 4: the visible sides lie on the last row and on column 1 of each footprint.
            Case 4
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + 5 * 6 + j * 6), yy(i + 5 * 6 + j * 6), xx(i + 1 + 5 * 6 + j * 6), yy(i + 1 + 5 * 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 6 + j * 6), yy(i + 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 1 + j * 6 + 36), yy(i + 1 + j * 6 + 36))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 6
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 6 + j * 6 + 36), yy(i + 6 + j * 6 + 36))
                    Next
                Next
                zzan = 5
                For i As Integer = 1 To 6
                    g.DrawLine(pen2b, xx(i + 6 * zzan), yy(i + 6 * zzan), xx(i + 36 + 6 * zzan), yy(i + 36 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 5
                    g.DrawLine(pen2b, xx(zzan + 6 * j), yy(zzan + 6 * j), xx(zzan + 36 + 6 * j), yy(zzan + 36 + 6 * j))
                Next

                Dim shomen(6) As Point
                shomen(0) = New Point(xx(62), yy(62))
                shomen(1) = New Point(xx(44), yy(44))
                shomen(2) = New Point(xx(80), yy(80))
                shomen(3) = New Point(xx(83), yy(83))
                shomen(4) = New Point(xx(101), yy(101))
                shomen(5) = New Point(xx(65), yy(65))
                shomen(6) = New Point(xx(62), yy(62))
                g.FillPolygon(Brushes.White, shomen)

                For j As Integer = 0 To 0
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + 3 * 6 + j * 6 + 43), yy(i + 3 * 6 + j * 6 + 43), xx(i + 1 + 3 * 6 + j * 6 + 43), yy(i + 1 + 3 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 43), yy(i + j * 6 + 43), xx(i + 6 + j * 6 + 43), yy(i + 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 1 + j * 6 + 79), yy(i + 1 + j * 6 + 79))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 6 + j * 6 + 79), yy(i + 6 + j * 6 + 79))
                    Next
                Next
                zzan = 3
                For i As Integer = 1 To 4
                    g.DrawLine(pen2b, xx(i + 43 + 6 * zzan), yy(i + 43 + 6 * zzan), xx(i + 79 + 6 * zzan), yy(i + 79 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 3
                    g.DrawLine(pen2b, xx(zzan + 43 + 6 * j), yy(zzan + 43 + 6 * j), xx(zzan + 79 + 6 * j), yy(zzan + 79 + 6 * j))
                Next
                Dim taimen(5) As Point
                taimen(0) = New Point(xx(93), yy(93))
                taimen(1) = New Point(xx(87), yy(87))
                taimen(2) = New Point(xx(123), yy(123))
                taimen(3) = New Point(xx(124), yy(124))
                taimen(4) = New Point(xx(130), yy(130))
                taimen(5) = New Point(xx(94), yy(94))
                g.FillPolygon(Brushes.White, taimen)

                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 1 * 6 + j * 6 + 86), yy(i + 1 * 6 + j * 6 + 86), xx(i + 1 + 1 * 6 + j * 6 + 86), yy(i + 1 + 1 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 86), yy(i + j * 6 + 86), xx(i + 6 + j * 6 + 86), yy(i + 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 1
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 1 + j * 6 + 122), yy(i + 1 + j * 6 + 122))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 6 + j * 6 + 122), yy(i + 6 + j * 6 + 122))
                    Next
                Next
                zzan = 1
                For i As Integer = 1 To 2
                    g.DrawLine(pen2b, xx(i + 86 + 6 * zzan), yy(i + 86 + 6 * zzan), xx(i + 122 + 6 * zzan), yy(i + 122 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 1
                    g.DrawLine(pen2b, xx(zzan + 86 + 6 * j), yy(zzan + 86 + 6 * j), xx(zzan + 122 + 6 * j), yy(zzan + 122 + 6 * j))
                Next
            ' Views 5 to 8 reverse the order. The top cube is drawn first and the bottom block
            ' last, and each lower block's white outline covers the lines of the blocks above that
            ' it hides.
            Case 5
                For j As Integer = 0 To 1
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 1 + 0 * 6 + j * 6 + 86), yy(i + 1 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 6 + 0 * 6 + j * 6 + 86), yy(i + 6 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 1 To 1
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 1 + j * 6 + 122), yy(i + 1 + j * 6 + 122))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 6 + j * 6 + 122), yy(i + 6 + j * 6 + 122))
                    Next
                Next
                zzan = 1
                For i As Integer = 1 To 2
                    g.DrawLine(pen2b, xx(i + 86 + 6 * zzan), yy(i + 86 + 6 * zzan), xx(i + 122 + 6 * zzan), yy(i + 122 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 1
                    g.DrawLine(pen2b, xx(zzan + 86 + 6 * j), yy(zzan + 86 + 6 * j), xx(zzan + 122 + 6 * j), yy(zzan + 122 + 6 * j))
                Next

                ' Outline of the middle block; its full face is then drawn on layer 1 (offset 43)
                ' rather than on layer 2.
                Dim hen1(6) As Point
                hen1(0) = New Point(xx(47), yy(47))
                hen1(1) = New Point(xx(44), yy(44))
                hen1(2) = New Point(xx(80), yy(80))
                hen1(3) = New Point(xx(98), yy(98))
                hen1(4) = New Point(xx(101), yy(101))
                hen1(5) = New Point(xx(65), yy(65))
                hen1(6) = New Point(xx(47), yy(47))
                g.FillPolygon(Brushes.White, hen1)

                For j As Integer = 0 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 43), yy(i + 0 * 6 + j * 6 + 43), xx(i + 1 + 0 * 6 + j * 6 + 43), yy(i + 1 + 0 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 43), yy(i + j * 6 + 43), xx(i + 6 + j * 6 + 43), yy(i + 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 3 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 1 + j * 6 + 79), yy(i + 1 + j * 6 + 79))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 6 + j * 6 + 79), yy(i + 6 + j * 6 + 79))
                    Next
                Next
                zzan = 3
                For i As Integer = 1 To 4
                    g.DrawLine(pen2b, xx(i + 43 + 6 * zzan), yy(i + 43 + 6 * zzan), xx(i + 79 + 6 * zzan), yy(i + 79 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 3
                    g.DrawLine(pen2b, xx(zzan + 43 + 6 * j), yy(zzan + 43 + 6 * j), xx(zzan + 79 + 6 * j), yy(zzan + 79 + 6 * j))
                Next

                ' Outline of the bottom block, from layer-0 corners 1, 6 and 36 and layer-1 points
                ' 37, 67 and 72. Its full face is then drawn on layer 0, and row 5 and column 1 of
                ' layer 1 give its visible sides.
                Dim hen2(5) As Point
                hen2(0) = New Point(xx(6), yy(6))
                hen2(1) = New Point(xx(1), yy(1))
                hen2(2) = New Point(xx(37), yy(37))
                hen2(3) = New Point(xx(67), yy(67))
                hen2(4) = New Point(xx(72), yy(72))
                hen2(5) = New Point(xx(36), yy(36))
                g.FillPolygon(Brushes.White, hen2)

                For j As Integer = 0 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 1 + j * 6), yy(i + 1 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 6
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 6 + j * 6), yy(i + 6 + j * 6))
                    Next
                Next
                For j As Integer = 5 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 1 + j * 6 + 36), yy(i + 1 + j * 6 + 36))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 6 + j * 6 + 36), yy(i + 6 + j * 6 + 36))
                    Next
                Next
                zzan = 5
                For i As Integer = 1 To 6
                    g.DrawLine(pen2b, xx(i + 6 * zzan), yy(i + 6 * zzan), xx(i + 36 + 6 * zzan), yy(i + 36 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 5
                    g.DrawLine(pen2b, xx(zzan + 6 * j), yy(zzan + 6 * j), xx(zzan + 36 + 6 * j), yy(zzan + 36 + 6 * j))
                Next
            ' View 6: same order as view 5, with row 0 and column 1 as the visible sides.
            Case 6
                For j As Integer = 0 To 1
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 1 + 0 * 6 + j * 6 + 86), yy(i + 1 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 2
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 6 + 0 * 6 + j * 6 + 86), yy(i + 6 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 1 + j * 6 + 122), yy(i + 1 + j * 6 + 122))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 6 + j * 6 + 122), yy(i + 6 + j * 6 + 122))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 2
                    g.DrawLine(pen2b, xx(i + 86 + 6 * zzan), yy(i + 86 + 6 * zzan), xx(i + 122 + 6 * zzan), yy(i + 122 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 1
                    g.DrawLine(pen2b, xx(zzan + 86 + 6 * j), yy(zzan + 86 + 6 * j), xx(zzan + 122 + 6 * j), yy(zzan + 122 + 6 * j))
                Next

                Dim top(6) As Point
                top(0) = New Point(xx(65), yy(65))
                top(1) = New Point(xx(47), yy(47))
                top(2) = New Point(xx(83), yy(83))
                top(3) = New Point(xx(80), yy(80))
                top(4) = New Point(xx(98), yy(98))
                top(5) = New Point(xx(62), yy(62))
                top(6) = New Point(xx(65), yy(65))
                g.FillPolygon(Brushes.White, top)

                For j As Integer = 0 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 43), yy(i + j * 6 + 43), xx(i + 1 + j * 6 + 43), yy(i + 1 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 43), yy(i + j * 6 + 43), xx(i + 6 + j * 6 + 43), yy(i + 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 1 + j * 6 + 79), yy(i + 1 + j * 6 + 79))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 6 + j * 6 + 79), yy(i + 6 + j * 6 + 79))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 4
                    g.DrawLine(pen2b, xx(i + 43 + 6 * zzan), yy(i + 43 + 6 * zzan), xx(i + 79 + 6 * zzan), yy(i + 79 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 3
                    g.DrawLine(pen2b, xx(zzan + 43 + 6 * j), yy(zzan + 43 + 6 * j), xx(zzan + 79 + 6 * j), yy(zzan + 79 + 6 * j))
                Next
                Dim under(5) As Point
                under(0) = New Point(xx(36), yy(36))
                under(1) = New Point(xx(6), yy(6))
                under(2) = New Point(xx(42), yy(42))
                under(3) = New Point(xx(37), yy(37))
                under(4) = New Point(xx(67), yy(67))
                under(5) = New Point(xx(31), yy(31))
                g.FillPolygon(Brushes.White, under)
                For j As Integer = 0 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 1 + j * 6), yy(i + 1 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 6
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 6 + j * 6), yy(i + 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 1 + j * 6 + 36), yy(i + 1 + j * 6 + 36))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 6 + j * 6 + 36), yy(i + 6 + j * 6 + 36))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 6
                    g.DrawLine(pen2b, xx(i + 6 * zzan), yy(i + 6 * zzan), xx(i + 36 + 6 * zzan), yy(i + 36 + 6 * zzan))
                Next
                zzan = 1
                For j As Integer = 0 To 5
                    g.DrawLine(pen2b, xx(zzan + 6 * j), yy(zzan + 6 * j), xx(zzan + 36 + 6 * j), yy(zzan + 36 + 6 * j))
                Next
            ' View 7: same order as view 5, with row 0 and column 6 as the visible sides.
            Case 7
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 1 + 0 * 6 + j * 6 + 86), yy(i + 1 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 2 To 2
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 86), yy(i + 0 * 6 + j * 6 + 86), xx(i + 6 + 0 * 6 + j * 6 + 86), yy(i + 6 + 0 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 1 + j * 6 + 122), yy(i + 1 + j * 6 + 122))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 2 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 6 + j * 6 + 122), yy(i + 6 + j * 6 + 122))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 2
                    g.DrawLine(pen2b, xx(i + 86 + 6 * zzan), yy(i + 86 + 6 * zzan), xx(i + 122 + 6 * zzan), yy(i + 122 + 6 * zzan))
                Next
                zzan = 2
                For j As Integer = 0 To 1
                    g.DrawLine(pen2b, xx(zzan + 86 + 6 * j), yy(zzan + 86 + 6 * j), xx(zzan + 122 + 6 * j), yy(zzan + 122 + 6 * j))
                Next

                Dim taimen(6) As Point
                taimen(0) = New Point(xx(62), yy(62))
                taimen(1) = New Point(xx(65), yy(65))
                taimen(2) = New Point(xx(101), yy(101))
                taimen(3) = New Point(xx(83), yy(83))
                taimen(4) = New Point(xx(80), yy(80))
                taimen(5) = New Point(xx(44), yy(44))
                taimen(6) = New Point(xx(62), yy(62))
                g.FillPolygon(Brushes.White, taimen)

                For j As Integer = 0 To 2
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 43), yy(i + 0 * 6 + j * 6 + 43), xx(i + 1 + 0 * 6 + j * 6 + 43), yy(i + 1 + 0 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 4 To 4
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 43), yy(i + 0 * 6 + j * 6 + 43), xx(i + 6 + 0 * 6 + j * 6 + 43), yy(i + 6 + 0 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 1 + j * 6 + 79), yy(i + 1 + j * 6 + 79))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 4 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 6 + j * 6 + 79), yy(i + 6 + j * 6 + 79))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 4
                    g.DrawLine(pen2b, xx(i + 43 + 6 * zzan), yy(i + 43 + 6 * zzan), xx(i + 79 + 6 * zzan), yy(i + 79 + 6 * zzan))
                Next
                zzan = 4
                For j As Integer = 0 To 3
                    g.DrawLine(pen2b, xx(zzan + 43 + 6 * j), yy(zzan + 43 + 6 * j), xx(zzan + 79 + 6 * j), yy(zzan + 79 + 6 * j))
                Next
                Dim migi(5) As Point
                migi(0) = New Point(xx(31), yy(31))
                migi(1) = New Point(xx(36), yy(36))
                migi(2) = New Point(xx(72), yy(72))
                migi(3) = New Point(xx(42), yy(42))
                migi(4) = New Point(xx(37), yy(37))
                migi(5) = New Point(xx(1), yy(1))
                g.FillPolygon(Brushes.White, migi)

                For j As Integer = 0 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 1 + j * 6), yy(i + 1 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 6
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 6 + j * 6), yy(i + 6 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 1 + j * 6 + 36), yy(i + 1 + j * 6 + 36))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 6 To 6
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 6 + j * 6 + 36), yy(i + 6 + j * 6 + 36))
                    Next
                Next
                zzan = 0
                For i As Integer = 1 To 6
                    g.DrawLine(pen2b, xx(i + 6 * zzan), yy(i + 6 * zzan), xx(i + 36 + 6 * zzan), yy(i + 36 + 6 * zzan))
                Next
                zzan = 6
                For j As Integer = 0 To 5
                    g.DrawLine(pen2b, xx(zzan + 6 * j), yy(zzan + 6 * j), xx(zzan + 36 + 6 * j), yy(zzan + 36 + 6 * j))
                Next
            ' View 8: same order as view 5, with row 5 and column 6 as the visible sides.
            Case 8
                For j As Integer = 0 To 0
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + 1 * 6 + j * 6 + 86), yy(i + 1 * 6 + j * 6 + 86), xx(i + 1 + 1 * 6 + j * 6 + 86), yy(i + 1 + 1 * 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 2 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 86), yy(i + j * 6 + 86), xx(i + 6 + j * 6 + 86), yy(i + 6 + j * 6 + 86))
                    Next
                Next
                For j As Integer = 1 To 1
                    For i As Integer = 1 To 1
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 1 + j * 6 + 122), yy(i + 1 + j * 6 + 122))
                    Next
                Next
                For j As Integer = 0 To 0
                    For i As Integer = 2 To 2
                        g.DrawLine(pen2b, xx(i + j * 6 + 122), yy(i + j * 6 + 122), xx(i + 6 + j * 6 + 122), yy(i + 6 + j * 6 + 122))
                    Next
                Next
                zzan = 1
                For i As Integer = 1 To 2
                    g.DrawLine(pen2b, xx(i + 86 + 6 * zzan), yy(i + 86 + 6 * zzan), xx(i + 122 + 6 * zzan), yy(i + 122 + 6 * zzan))
                Next
                zzan = 2
                For j As Integer = 0 To 1
                    g.DrawLine(pen2b, xx(zzan + 86 + 6 * j), yy(zzan + 86 + 6 * j), xx(zzan + 122 + 6 * j), yy(zzan + 122 + 6 * j))
                Next

                Dim taimen(6) As Point
                taimen(0) = New Point(xx(44), yy(44))
                taimen(1) = New Point(xx(47), yy(47))
                taimen(2) = New Point(xx(83), yy(83))
                taimen(3) = New Point(xx(101), yy(101))
                taimen(4) = New Point(xx(98), yy(98))
                taimen(5) = New Point(xx(62), yy(62))
                taimen(6) = New Point(xx(44), yy(44))
                g.FillPolygon(Brushes.White, taimen)

                For j As Integer = 0 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 43), yy(i + 0 * 6 + j * 6 + 43), xx(i + 1 + 0 * 6 + j * 6 + 43), yy(i + 1 + 0 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 1 To 4
                        g.DrawLine(pen2b, xx(i + 0 * 6 + j * 6 + 43), yy(i + 0 * 6 + j * 6 + 43), xx(i + 6 + 0 * 6 + j * 6 + 43), yy(i + 6 + 0 * 6 + j * 6 + 43))
                    Next
                Next
                For j As Integer = 3 To 3
                    For i As Integer = 1 To 3
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 1 + j * 6 + 79), yy(i + 1 + j * 6 + 79))
                    Next
                Next
                For j As Integer = 0 To 2
                    For i As Integer = 4 To 4
                        g.DrawLine(pen2b, xx(i + j * 6 + 79), yy(i + j * 6 + 79), xx(i + 6 + j * 6 + 79), yy(i + 6 + j * 6 + 79))
                    Next
                Next
                zzan = 3
                For i As Integer = 1 To 4
                    g.DrawLine(pen2b, xx(i + 43 + 6 * zzan), yy(i + 43 + 6 * zzan), xx(i + 79 + 6 * zzan), yy(i + 79 + 6 * zzan))
                Next
                zzan = 4
                For j As Integer = 0 To 3
                    g.DrawLine(pen2b, xx(zzan + 43 + 6 * j), yy(zzan + 43 + 6 * j), xx(zzan + 79 + 6 * j), yy(zzan + 79 + 6 * j))
                Next
                Dim migi(5) As Point
                migi(0) = New Point(xx(1), yy(1))
                migi(1) = New Point(xx(6), yy(6))
                migi(2) = New Point(xx(42), yy(42))
                migi(3) = New Point(xx(72), yy(72))
                migi(4) = New Point(xx(67), yy(67))
                migi(5) = New Point(xx(31), yy(31))
                g.FillPolygon(Brushes.White, migi)

                For j As Integer = 0 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 1 + j * 6), yy(i + 1 + j * 6))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 1 To 6
                        g.DrawLine(pen2b, xx(i + j * 6), yy(i + j * 6), xx(i + 6 + j * 6), yy(i + 6 + j * 6))
                    Next
                Next
                For j As Integer = 5 To 5
                    For i As Integer = 1 To 5
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 1 + j * 6 + 36), yy(i + 1 + j * 6 + 36))
                    Next
                Next
                For j As Integer = 0 To 4
                    For i As Integer = 6 To 6
                        g.DrawLine(pen2b, xx(i + j * 6 + 36), yy(i + j * 6 + 36), xx(i + 6 + j * 6 + 36), yy(i + 6 + j * 6 + 36))
                    Next
                Next
                zzan = 5
                For i As Integer = 1 To 6
                    g.DrawLine(pen2b, xx(i + 6 * zzan), yy(i + 6 * zzan), xx(i + 36 + 6 * zzan), yy(i + 36 + 6 * zzan))
                Next
                zzan = 6
                For j As Integer = 0 To 5
                    g.DrawLine(pen2b, xx(zzan + 6 * j), yy(zzan + 6 * j), xx(zzan + 36 + 6 * j), yy(zzan + 36 + 6 * j))
                Next
        End Select

        ' Labels one edge of the top cube, between layer-3 points 123 and 124, which are one grid
        ' step apart, with hen cm.
        senho(xx(123), yy(123), xx(124), yy(124), 1, hen.ToString, 1)
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Problem 5: a solid cut from a cuboid. One face is a rectangle, and the opposite face is that
    ''' rectangle pushed out by hen3 on every side with its corners cut off, forming an octagon. The
    ''' 16 points are turned as in problem 6 and drawn from x and y, and the volume is kept as a
    ''' fraction in monkota(9) over monkota(10).
    ''' </summary>
    Sub mon5()
        monnum = 5
        Dim hanni(3) As Integer
        Dim hanni1(3) As Integer
        Dim hanni2(3) As Integer
        ' Index 0 is the rotation centre. Points 1–4 are the rectangle at z = 300 - hen4, 5–12 the
        ' octagon at z = 300 + hen4, and 13–16 the rectangle's corners carried up to the octagon's
        ' plane.
        Dim xx(16) As Integer
        Dim yy(16) As Integer
        Dim zz(16) As Integer
        hpen.DashPattern = {5, 5, 5, 5}
        Dim xxan As Integer = -30
        Dim yyan As Integer = -67
        Dim zzan As Integer = 0

        xx(0) = 300
        yy(0) = 300
        zz(0) = 300
        Dim hen1, hen2, hen3, hen4 As Integer
        ' Half-extents in pixels, all multiples of 10: hen1 and hen2 are 80–130, hen3 is 40–90 and
        ' hen4 is 50–120.
        hen1 = 10 * rnd.Next(8, 8 + 6)
        hen2 = 10 * rnd.Next(8, 8 + 6)
        hen3 = 10 * rnd.Next(4, 4 + 6)
        hen4 = 10 * rnd.Next(5, 5 + 8)

        Dim x5, y5, x3, z5 As Integer
        ' The scale is 10 pixels per cm: a rectangle side of 2·hen2 pixels is hen2/5 cm, and the
        ' overhang of hen3 pixels is hen3/10 cm. Because each hen is a multiple of 10 the
        ' divisions are exact; for example, hen2 = 100 gives a 200-pixel side and x5 = 20.
        x5 = hen2 / 5
        y5 = hen1 / 5
        x3 = hen3 / 10
        z5 = hen4 / 5
        ' pr1–pr4 and pa1–pa3 keep this figure's sizes and angles in public fields.
        pr1 = hen1
        pr2 = hen2
        pr3 = hen3
        pr4 = hen4
        ' Rectangle corners: 1 and 2 share y = 300 + hen2, 3 and 4 share y = 300 - hen2, 1 and 3
        ' share x = 300 - hen1.
        xx(1) = 300 - hen1
        yy(1) = 300 + hen2
        zz(1) = 300 - hen4
        xx(2) = 300 + hen1
        yy(2) = yy(1)
        zz(2) = 300 - hen4
        xx(3) = xx(1)
        yy(3) = 300 - hen2
        zz(3) = 300 - hen4
        xx(4) = xx(2)
        yy(4) = yy(3)
        zz(4) = 300 - hen4
        ' Octagon: each rectangle corner yields two octagon points, one pushed out by hen3 along y
        ' (5, 6, 9, 10) and one along x (7, 8, 11, 12).
        xx(5) = xx(1)
        yy(5) = yy(1) + hen3
        zz(5) = hen4 + 300
        xx(6) = xx(2)
        yy(6) = yy(2) + hen3
        zz(6) = hen4 + 300
        xx(7) = xx(1) - hen3
        yy(7) = yy(1)
        zz(7) = hen4 + 300
        xx(8) = xx(2) + hen3
        yy(8) = yy(2)
        zz(8) = hen4 + 300
        xx(9) = xx(3)
        yy(9) = yy(3) - hen3
        zz(9) = hen4 + 300
        xx(10) = xx(4)
        yy(10) = yy(4) - hen3
        zz(10) = hen4 + 300
        xx(11) = xx(3) - hen3
        yy(11) = yy(3)
        zz(11) = hen4 + 300
        xx(12) = xx(4) + hen3
        yy(12) = yy(4)
        zz(12) = hen4 + 300
        ' Same x and y as points 1–4, on the octagon's plane.
        xx(13) = xx(1)
        yy(13) = yy(1)
        zz(13) = 300 + hen4
        xx(14) = xx(2)
        yy(14) = yy(2)
        zz(14) = 300 + hen4
        xx(15) = xx(3)
        yy(15) = yy(3)
        zz(15) = 300 + hen4
        xx(16) = xx(4)
        yy(16) = yy(4)
        zz(16) = 300 + hen4

        'z軸中心回転
        For i As Integer = 1 To 16
            ' Same three turns as in problem 6, here by the fixed angles -30, -67 and 0.
            hanni = zturn(xx(0), yy(0), zz(0), xx(i), yy(i), zz(i), xxan)
            xx(i) = hanni(1)
            yy(i) = hanni(2)
            zz(i) = hanni(3)
        Next
        'x軸中心回転
        For i As Integer = 1 To 16
            hanni1 = xturn(xx(0), yy(0), zz(0), xx(i), yy(i), zz(i), yyan)
            xx(i) = hanni1(1)
            yy(i) = hanni1(2)
            zz(i) = hanni1(3)
        Next
        'y軸中心回転
        For i As Integer = 1 To 16
            hanni2 = yturn(xx(0), yy(0), zz(0), xx(i), yy(i), zz(i), zzan)
            xx(i) = hanni2(1)
            yy(i) = hanni2(2)
            zz(i) = hanni2(3)
        Next
        pa1 = xxan
        pa2 = yyan
        pa3 = zzan
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)
        g.DrawString("立体の体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        ' Caption describing the uncut cuboid: 横 (width) is y5 + 2·x3, 縦 (depth) is x5 + 2·x3, and
        ' height is z5. For example, y5 = 20, x5 = 20, x3 = 5 and z5 = 20 read 30 cm by 30 cm by
        ' 20 cm.
        g.DrawString("横" & (y5 + 2 * x3).ToString & "cm,縦" & (x5 + 2 * x3).ToString & "cm,高さ" & z5.ToString & "cmの直方体をカットした立体", fnts, Brushes.Black, 0, 520)

        ' Thick edges: first the rectangle 1–2–4–3, then, for each rectangle corner, the triangle
        ' joining it to its two octagon points.
        g.DrawLine(pen2b, xx(1), yy(1), xx(2), yy(2))
        g.DrawLine(pen2b, xx(1), yy(1), xx(3), yy(3))
        g.DrawLine(pen2b, xx(2), yy(2), xx(4), yy(4))
        g.DrawLine(pen2b, xx(4), yy(4), xx(3), yy(3))

        g.DrawLine(pen2b, xx(1), yy(1), xx(7), yy(7))
        g.DrawLine(pen2b, xx(1), yy(1), xx(5), yy(5))
        g.DrawLine(pen2b, xx(7), yy(7), xx(5), yy(5))
        g.DrawLine(pen2b, xx(2), yy(2), xx(6), yy(6))
        g.DrawLine(pen2b, xx(2), yy(2), xx(8), yy(8))
        g.DrawLine(pen2b, xx(6), yy(6), xx(8), yy(8))

        g.DrawLine(pen2b, xx(3), yy(3), xx(9), yy(9))
        g.DrawLine(pen2b, xx(3), yy(3), xx(11), yy(11))
        g.DrawLine(pen2b, xx(9), yy(9), xx(11), yy(11))
        g.DrawLine(pen2b, xx(4), yy(4), xx(10), yy(10))
        g.DrawLine(pen2b, xx(4), yy(4), xx(12), yy(12))
        g.DrawLine(pen2b, xx(10), yy(10), xx(12), yy(12))

        ' The remaining octagon sides.
        g.DrawLine(pen2b, xx(5), yy(5), xx(6), yy(6))
        g.DrawLine(pen2b, xx(9), yy(9), xx(10), yy(10))

        g.DrawLine(pen2b, xx(7), yy(7), xx(11), yy(11))
        g.DrawLine(pen2b, xx(8), yy(8), xx(12), yy(12))

        ' Thin lines on the octagon's plane through points 13–16: 7–8 and 11–12 extend rectangle
        ' edges 1–2 and 3–4, and 5–9 and 6–10 extend edges 1–3 and 2–4. They split the solid into
        ' a central box, four side wedges and four corner pieces.
        g.DrawLine(pen1b, xx(7), yy(7), xx(8), yy(8))
        g.DrawLine(pen1b, xx(6), yy(6), xx(10), yy(10))
        g.DrawLine(pen1b, xx(5), yy(5), xx(9), yy(9))
        g.DrawLine(pen1b, xx(11), yy(11), xx(12), yy(12))

        ' Thin vertical lines from each rectangle corner to its copy among 13–16.
        g.DrawLine(pen1b, xx(1), yy(1), xx(13), yy(13))
        g.DrawLine(pen1b, xx(2), yy(2), xx(14), yy(14))
        g.DrawLine(pen1b, xx(3), yy(3), xx(15), yy(15))
        g.DrawLine(pen1b, xx(4), yy(4), xx(16), yy(16))

        ' Right-angle marks, with the middle argument as the vertex: at 13 and 14 between the
        ' vertical lines and the octagon's plane, then at each corner of the rectangle.
        rkaku3(xx(1), yy(1), xx(13), yy(13), xx(8), yy(8))
        rkaku3(xx(1), yy(1), xx(13), yy(13), xx(9), yy(9))

        rkaku3(xx(5), yy(5), xx(13), yy(13), xx(7), yy(7))
        rkaku3(xx(2), yy(2), xx(14), yy(14), xx(7), yy(7))
        rkaku3(xx(2), yy(2), xx(14), yy(14), xx(10), yy(10))
        rkaku3(xx(6), yy(6), xx(14), yy(14), xx(8), yy(8))

        rkaku3(xx(3), yy(3), xx(1), yy(1), xx(2), yy(2))
        rkaku3(xx(1), yy(1), xx(2), yy(2), xx(4), yy(4))
        rkaku3(xx(2), yy(2), xx(4), yy(4), xx(3), yy(3))
        rkaku3(xx(1), yy(1), xx(3), yy(3), xx(4), yy(4))
        ' Dimension labels: x5 and y5 on the rectangle sides, z5 on the height 1–13, x3 on both
        ' overhangs at corner 3, and the full cuboid sizes on 6–10 and 7–8.
        senho(xx(4), yy(4), xx(2), yy(2), 1, x5.ToString, 1)
        senho(xx(3), yy(3), xx(4), yy(4), 1, y5.ToString, 1)
        senho(xx(1), yy(1), xx(13), yy(13), 1, z5.ToString, 1)
        senho(xx(11), yy(11), xx(15), yy(15), 2, x3.ToString, 1)
        senho(xx(9), yy(9), xx(15), yy(15), 1, x3.ToString, 1)
        senho(xx(6), yy(6), xx(10), yy(10), 2, (x5 + 2 * x3).ToString, 1)
        senho(xx(7), yy(7), xx(8), yy(8), 2, (y5 + 2 * x3).ToString, 1)

        Dim koho, hodo As Integer
        ' Three times the volume, so that the value stays an integer. The box gives x5·y5·z5, the
        ' four wedges (x5 + y5)·x3·z5, and the four corner pyramids 2/3·x3²·z5. For example, x5 =
        ' y5 = z5 = 20 and x3 = 5 give (8000 + 2000 + 2000)·3 + 1000 = 37000.
        hodo = (x5 * y5 * z5 + x5 * x3 * z5 + y5 * x3 * z5) * 3 + x3 * x3 * z5 * 2
        ' 3 is prime, so when hodo is not a multiple of 3, hodo/3 is already in lowest terms;
        ' 37000 stays as 37000/3.
        If hodo Mod 3 = 0 Then
            koho = hodo / 3
            monkota(9) = koho
            monkota(10) = 1
        Else
            monkota(9) = hodo
            monkota(10) = 3
        End If

        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Rotates (xx, yy) by an degrees about the axis parallel to z through (xx0, yy0), leaving zz
    ''' as it is; zz0 is not read. Results are rounded to Integer on assignment and returned in
    ''' hanni(1..3) as x, y and z, with slot 0 unused. For example, (400, 300) turned about (300,
    ''' 300) by 90 gives (300, 400), a clockwise quarter turn on screen where y points down.
    ''' </summary>
    Public Function zturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim x2, y2, z2 As Integer
        Dim hanni(3) As Integer
        x2 = xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) - (yy - yy0) * Math.Sin(an * Math.PI / 180)
        y2 = yy0 + (xx - xx0) * Math.Sin(an * Math.PI / 180) + (yy - yy0) * Math.Cos(an * Math.PI / 180)
        z2 = zz
        hanni(1) = x2
        hanni(2) = y2
        hanni(3) = z2
        Return hanni
    End Function
    ''' <summary>
    ''' Rotates in the y–z plane about (yy0, zz0) by an degrees, keeping x; xx0 is not read. The
    ''' local names are swapped, with x2 holding the new z and z2 the unchanged x, but the array
    ''' still comes back as x, y, z in slots 1, 2 and 3.
    ''' </summary>
    Public Function xturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim x2, y2, z2 As Integer
        Dim hanni(3) As Integer
        y2 = yy0 + (yy - yy0) * Math.Cos(an * Math.PI / 180) - (zz - zz0) * Math.Sin(an * Math.PI / 180)
        x2 = zz0 + (yy - yy0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180)
        z2 = xx
        hanni(1) = z2
        hanni(2) = y2
        hanni(3) = x2
        Return hanni
    End Function
    ''' <summary>
    ''' Rotates in the x–z plane about (xx0, zz0), keeping y; yy0 is not read. Again y2 holds the
    ''' new x and x2 the new z, and the result is x, y, z in slots 1 to 3. With an = 0 the cosine is
    ''' 1 and the sine 0, so the point comes back unchanged.
    ''' </summary>
    Public Function yturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim x2, y2, z2 As Integer
        Dim hanni(3) As Integer
        y2 = xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) + (zz - zz0) * Math.Sin(an * Math.PI / 180)
        x2 = zz0 - (xx - xx0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180)
        z2 = yy
        hanni(1) = y2
        hanni(2) = z2
        hanni(3) = x2
        Return hanni
    End Function
    ''' <summary>
    ''' Problem 4: the frustum of problem 3 with a conical hole whose base is the top face and whose
    ''' apex is the bottom centre. The hole's sides are drawn dash-dot, and the answers are stored
    ''' as coefficients of π in monkota(7) and (8).
    ''' </summary>
    Sub mon4()
        Dim hankei, takasa, bosen As Integer
        Dim xx(12) As Integer
        Dim yy(12) As Integer
        monnum = 4
        hpen.DashPattern = {5, 5, 5, 5}
        Dim x, y, r, rr, rate, kage, kage2 As Integer
        x = 300
        y = 300
        ' Top-face radius in pixels. The bottom radius is 2r, and each of the two stages (frustum
        ' and cut-off cone) is av pixels tall.
        r = rnd.Next(135, 145)
        Dim senpen As Integer = rnd.Next(0, 12)
        ' senpen picks the stage's right-triangle shape: a 5/12 chance each for 3-4-5 and 4-3-5
        ' scaled by 1 to 5, and 2/12 for 20-21-29 or 21-20-29 unscaled. rr is the top radius, kage
        ' the stage height and kage2 the slant.
        Select Case senpen
            Case 0 To 4
                rr = 3
                kage = 4
                kage2 = 5
                rate = rnd.Next(1, 6)
                hankei = rr * rate
                takasa = kage * rate
                bosen = kage2 * rate
            Case 5 To 9
                rr = 4
                kage = 3
                kage2 = 5
                rate = rnd.Next(1, 6)
                hankei = rr * rate
                takasa = kage * rate
                bosen = kage2 * rate
            Case 10 To 11
                If rnd.Next(0, 2) <> 0 Then
                    rr = 20
                    kage = 21
                    kage2 = 29
                    rate = 1
                    hankei = rr * rate
                    takasa = kage * rate
                    bosen = kage2 * rate
                Else
                    rr = 21
                    kage = 20
                    kage2 = 29
                    rate = 1
                    hankei = rr * rate
                    takasa = kage * rate
                    bosen = kage2 * rate
                End If
        End Select
        ' Stage height in pixels, chosen so that the drawn slope matches the real one: r = 140
        ' with 3-4-5 gives 140·4/3 = 186.67, stored as 187.
        Dim av As Integer = r * kage / rr
        Dim aw As Integer = r * kage2 / rr

        ' Point 1 is the bottom centre, 2 and 3 the ends of the bottom diameter, 4 the top centre,
        ' 5 and 6 the ends of the top diameter, and 7 the apex of the full cone.
        xx(1) = x
        yy(1) = y
        xx(2) = x - r * 2
        yy(2) = y
        xx(3) = x + r * 2
        yy(3) = yy(1)
        xx(4) = xx(1)
        yy(4) = yy(1) - av
        xx(5) = xx(1) - r
        yy(5) = yy(4)
        xx(6) = xx(1) + r
        yy(6) = yy(4)
        xx(7) = xx(1)
        yy(7) = yy(4) - av
        ' Shift that centres the figure vertically between the apex and a point r/2 below the
        ' bottom centre. With r = 140 and av = 187, yy(7) = -74, so yoko = -37 + 185 - 300 = -152,
        ' and 152 is added to every y (apex at 78, bottom centre at 452).
        Dim yoko As Integer = yy(7) / 2 + (yy(1) + r / 2) / 2 - y
        For i As Integer = 1 To 7
            yy(i) = yy(i) - yoko
        Next

        ' Blanks the answer panel so the previous answer does not stay with the new figure.
        g3.FillRectangle(Brushes.White, 0, 0, PictureBox3.Width, PictureBox3.Height)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, PictureBox1.Width, PictureBox1.Height)
        g.DrawString("円錐台から切り取った円錐分穴があいて", fnt, Brushes.Black, 0, 0)
        g.DrawString("いる立体の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 40)

        ' Top ellipse: radius r - 1, flattened to a height of 2·(r/6).
        r = r - 1
        Dim rr1 As Integer = r / 6
        g.DrawArc(pen2b, xx(4) - r, yy(4) - rr1, r * 2, rr1 * 2, 0, 360)
        g.FillEllipse(Brushes.Black, xx(4) - 4, yy(4) - 4, 8, 8)

        ' r is an Integer, so r + 0.5 is rounded half to even. If r was 140 (now 139), 139.5
        ' becomes 140 again; if r was 141 (now 140), 140.5 stays 140.
        r = r + 0.5
        Dim rr2 As Integer = r / 3
        ' Bottom ellipse, 4r wide and 2·(r/3) tall. GDI+ measures arc angles clockwise, so the
        ' 0–180 degree arc is the half below the centre on screen, drawn solid as the near side.
        g.DrawArc(pen2b, xx(1) - r * 2, yy(1) - rr2, r * 4, rr2 * 2, 0, 180)
        g.DrawArc(hpen, xx(1) - r * 2, yy(1) - rr2, r * 4, rr2 * 2, 180, 360)
        g.FillEllipse(Brushes.Black, xx(1) - 4, yy(1) - 4, 8, 8)

        ' Dashed lines from the bottom rim to the apex show the cone that was cut away above the
        ' top face.
        g.DrawLine(hpen, xx(2), yy(2), xx(7), yy(7))
        g.DrawLine(hpen, xx(3), yy(3), xx(7), yy(7))
        ' Dash-dot pattern for the hole's sides, from the top rim to the bottom centre. hpen keeps
        ' this pattern until the next generator resets it.
        hpen.DashPattern = {10, 2.5, 2, 2.5, 10}
        g.DrawLine(hpen, xx(5), yy(5), xx(1), yy(1))
        g.DrawLine(hpen, xx(6), yy(6), xx(1), yy(1))
        g.DrawLine(pen2b, xx(3), yy(3), xx(6), yy(6))
        g.DrawLine(pen2b, xx(5), yy(5), xx(2), yy(2))
        g.DrawLine(pen1b, xx(1), yy(1), xx(7), yy(7))
        g.DrawLine(pen1b, xx(1), yy(1), xx(2), yy(2))
        g.DrawLine(pen1b, xx(4), yy(4), xx(5), yy(5))
        ' Labels: bottom radius 2·hankei on 1–2, top radius on 5–4, each stage's height takasa,
        ' and the slant bosen on 2–5, 7–5 and the hole's side 1–6.
        senho(xx(1), yy(1), xx(2), yy(2), 2, (hankei * 2).ToString, 1)
        senho(xx(5), yy(5), xx(4), yy(4), 1, hankei.ToString, 1)
        senho(xx(1), yy(1), xx(4), yy(4), 2, takasa.ToString, 1)
        senho(xx(7), yy(7), xx(4), yy(4), 1, takasa.ToString, 1)
        senho(xx(2), yy(2), xx(5), yy(5), 1, bosen.ToString, 1)
        senho(xx(7), yy(7), xx(5), yy(5), 2, bosen.ToString, 1)
        senho(xx(1), yy(1), xx(6), yy(6), 2, bosen.ToString, 1)

        rkaku3(xx(4), yy(4), xx(1), yy(1), xx(2), yy(2))
        rkaku3(xx(5), yy(5), xx(4), yy(4), xx(7), yy(7))

        ' Coefficients of π, with h = hankei, s = bosen, t = takasa. Surface: bottom disc (2h)² =
        ' 4h², frustum side (2h + h)·s = 3hs and hole side h·s, totalling 4h² + 4hs. Volume: the
        ' big cone 8h²t/3 minus the cut-off cone h²t/3 minus the hole h²t/3 = 2h²t. For example, h
        ' = 6, s = 10, t = 8 give 384 and 576.
        Dim menkei As Integer = 4 * hankei * hankei + 4 * hankei * bosen
        monkota(7) = menkei
        Dim tikei As Integer = 2 * hankei * hankei * takasa
        monkota(8) = tikei
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws ue/si as a stacked fraction on the answer panel at (xx, yy), allowing 18 pixels per
    ''' digit. The bar runs from xx + 2 to 9 pixels past the longer number, the shorter number is
    ''' shifted right by half the width difference, and π follows when pai is True. For example, ue
    ''' = 37000 and si = 3 give widths 90 and 18, a bar to xx + 99, and the 3 shifted 36 pixels.
    ''' </summary>
    Sub pbun(ByVal xx As Integer, ByVal yy As Integer, ByVal ue As Integer, ByVal si As Integer, ByVal pai As Boolean)
        Dim st1 As String
        Dim st2 As String
        st1 = ue.ToString
        st2 = si.ToString

        Dim nagafr, nagafr2, nagafr3 As Integer
        nagafr = st1.Length
        nagafr2 = st2.Length
        Dim sen As Integer
        Dim san As Integer
        sen = nagafr * 18
        san = nagafr2 * 18
        Dim hai = ""
        If pai Then hai = "π"
        ' Equal lengths take this branch, giving a shift of 0.
        If nagafr >= nagafr2 Then
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + sen + 9, yy + 17)
            g3.DrawString(st1, fnt, Brushes.Black, xx + 3, yy - 17)
            nagafr3 = (sen - san) / 2
            g3.DrawString(st2, fnt, Brushes.Black, xx + 3 + nagafr3, yy + 17)
            g3.DrawString(hai, fnt, Brushes.Black, xx + sen + 5, yy - 3)
        Else
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + san + 9, yy + 17)
            nagafr3 = (san - sen) / 2
            g3.DrawString(st1, fnt, Brushes.Black, xx + 3 + nagafr3, yy - 17)
            g3.DrawString(st2, fnt, Brushes.Black, xx + 3, yy + 17)
            g3.DrawString(hai, fnt, Brushes.Black, xx + san + 5, yy - 3)
        End If

    End Sub
    ''' <summary>
    ''' Problem 3: a frustum made by cutting a cone of bottom radius 2r and height 2·av at half
    ''' height. The points, shift and drawing are built as in mon4 but without the hole, and the
    ''' answers are stored as coefficients of π in monkota(5) and (6).
    ''' </summary>
    Sub mon3()
        Dim hankei, takasa, bosen As Integer
        Dim xx(12) As Integer
        Dim yy(12) As Integer
        monnum = 3
        hpen.DashPattern = {5, 5, 5, 5}
        Dim x, y, r, rr, rate, kage, kage2 As Integer
        x = 300
        y = 300
        r = rnd.Next(135, 145)
        Dim senpen As Integer = rnd.Next(0, 12)
        Select Case senpen
            Case 0 To 4
                rr = 3
                kage = 4
                kage2 = 5
                rate = rnd.Next(1, 6)
                hankei = rr * rate
                takasa = kage * rate
                bosen = kage2 * rate
            Case 5 To 9
                rr = 4
                kage = 3
                kage2 = 5
                rate = rnd.Next(1, 6)
                hankei = rr * rate
                takasa = kage * rate
                bosen = kage2 * rate
            Case 10 To 11
                If rnd.Next(0, 2) <> 0 Then
                    rr = 20
                    kage = 21
                    kage2 = 29
                    rate = 1
                    hankei = rr * rate
                    takasa = kage * rate
                    bosen = kage2 * rate
                Else
                    rr = 21
                    kage = 20
                    kage2 = 29
                    rate = 1
                    hankei = rr * rate
                    takasa = kage * rate
                    bosen = kage2 * rate
                End If
        End Select
        ' Same pixel stage height as in mon4; for example, r = 140 with 4-3-5 gives 140·3/4 = 105.
        Dim av As Integer = r * kage / rr
        Dim aw As Integer = r * kage2 / rr

        xx(1) = x
        yy(1) = y
        xx(2) = x - r * 2
        yy(2) = y
        xx(3) = x + r * 2
        yy(3) = yy(1)
        xx(4) = xx(1)
        yy(4) = yy(1) - av
        xx(5) = xx(1) - r
        yy(5) = yy(4)
        xx(6) = xx(1) + r
        yy(6) = yy(4)
        xx(7) = xx(1)
        yy(7) = yy(4) - av
        ' With r = 140 and av = 105, yy(7) = 90, so yoko = 45 + 185 - 300 = -70, and 70 is added
        ' to every y.
        Dim yoko As Integer = yy(7) / 2 + (yy(1) + r / 2) / 2 - y
        For i As Integer = 1 To 7
            yy(i) = yy(i) - yoko
        Next

        g3.FillRectangle(Brushes.White, 0, 0, PictureBox3.Width, PictureBox3.Height)
        PictureBox3.Image = img3


        g.FillRectangle(Brushes.White, 0, 0, PictureBox1.Width, PictureBox1.Height)
        g.DrawString("円錐台の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)

        ' The ellipse sizes and the rounding of r + 0.5 below follow the same steps as in mon4.
        r = r - 1
        Dim rr1 As Integer = r / 6
        g.DrawArc(pen2b, xx(4) - r, yy(4) - rr1, r * 2, rr1 * 2, 0, 360)
        g.FillEllipse(Brushes.Black, xx(4) - 4, yy(4) - 4, 8, 8)

        r = r + 0.5
        Dim rr2 As Integer = r / 3
        g.DrawArc(pen2b, xx(1) - r * 2, yy(1) - rr2, r * 4, rr2 * 2, 0, 180)
        g.DrawArc(hpen, xx(1) - r * 2, yy(1) - rr2, r * 4, rr2 * 2, 180, 360)
        g.FillEllipse(Brushes.Black, xx(1) - 4, yy(1) - 4, 8, 8)

        g.DrawLine(hpen, xx(2), yy(2), xx(7), yy(7))
        g.DrawLine(hpen, xx(3), yy(3), xx(7), yy(7))
        g.DrawLine(pen2b, xx(3), yy(3), xx(6), yy(6))
        g.DrawLine(pen2b, xx(5), yy(5), xx(2), yy(2))
        g.DrawLine(pen1b, xx(1), yy(1), xx(7), yy(7))
        g.DrawLine(pen1b, xx(1), yy(1), xx(2), yy(2))
        g.DrawLine(pen1b, xx(4), yy(4), xx(5), yy(5))
        senho(xx(1), yy(1), xx(2), yy(2), 2, (hankei * 2).ToString, 1)
        senho(xx(5), yy(5), xx(4), yy(4), 1, hankei.ToString, 1)
        senho(xx(1), yy(1), xx(4), yy(4), 2, takasa.ToString, 1)
        senho(xx(7), yy(7), xx(4), yy(4), 1, takasa.ToString, 1)
        senho(xx(2), yy(2), xx(5), yy(5), 1, bosen.ToString, 1)
        senho(xx(7), yy(7), xx(5), yy(5), 2, bosen.ToString, 1)

        rkaku3(xx(4), yy(4), xx(1), yy(1), xx(2), yy(2))
        rkaku3(xx(5), yy(5), xx(4), yy(4), xx(7), yy(7))

        ' Coefficients of π: bottom disc 4h², top disc h² and side (2h + h)·s give 5h² + 3hs.
        ' Volume: (4h²·2t - h²·t)/3 = 7h²t/3.
        Dim menkei As Integer = 5 * hankei * hankei + 3 * hankei * bosen
        monkota(5) = menkei
        ' The division is exact in every branch because one of rr and kage is 3 or 21, so h²·t is
        ' a multiple of 3. For example, h = 3 and t = 4 give 84.
        Dim tikei As Integer = 7 * hankei * hankei * takasa / 3
        monkota(6) = tikei
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Problem 2: a prism whose base is a point-symmetric hexagon, made of a rectangle with an
    ''' isosceles triangle on two opposite sides. The triangle comes from a scaled Pythagorean
    ''' triple, the rectangle side and prism height from random ratios a and b, and two random
    ''' angles place the drawing. The base area and perimeter give the answers in monkota(3) and
    ''' (4).
    ''' </summary>
    Sub mon2()
        monnum = 2
        Dim rr As Integer
        Dim xx(15) As Integer
        Dim yy(15) As Integer
        hpen.DashPattern = {5, 5, 5, 5}
        Dim x0, y0 As Integer
        Dim rr1, rr2 As Single
        Dim n As Integer
        x0 = 300
        y0 = 300
        ' Drawn prism height in pixels, 120–140 before scaling.
        rr = 120 + rnd.Next(0, 21)
        n = 9
        xx(1) = x0
        yy(1) = y0
        Dim x1, x2, y1, y2, a, b As Integer
        a = rnd.Next(5, 5 + 6)
        b = rnd.Next(5, 5 + 6)
        ' a and b are each 5 to 10, so a + b is at most 20 and rr is scaled by 23/(a + b). For
        ' example, rr = 130, a = 7, b = 8 give 130/15·23 = 199.33, stored as 199.
        If a + b < 23 Then
            rr = rr / (a + b) * 23
        End If
        ' rr1 (5–9 degrees) is the direction of sides 1–2 and of the triangle heights; rr2 (51–64
        ' degrees) is the direction of side 1–3.
        rr1 = 5 + rnd.Next(0, 5)
        rr2 = 60 - rr1 + rnd.Next(0, 10)
        ' Vector from 1 to 3, of length 0.9·rr·b/10, at angle rr2. Its y is subtracted when used
        ' because screen y grows downward.
        x1 = rr * n / 10 * Math.Cos(rr2 / 180 * Math.PI) * b / 10
        y1 = rr * n / 10 * Math.Sin(rr2 / 180 * Math.PI) * b / 10
        ' Vector from 2 to 1, of length rr·a/10, at angle rr1.
        x2 = rr * a / 10 * Math.Cos(rr1 / 180 * Math.PI)
        y2 = rr * a / 10 * Math.Sin(rr1 / 180 * Math.PI)
        ' xx(9) and yy(9) hold that same vector until point 7 is placed; they are then overwritten
        ' with a midpoint.
        xx(9) = rr * a / 10 * Math.Cos(rr1 / 180 * Math.PI)
        yy(9) = rr * a / 10 * Math.Sin(rr1 / 180 * Math.PI)
        xx(2) = x0 - x2
        yy(2) = y0 - y2
        Dim menkei, kakumen, taimen As Integer
        Dim taka1, menkei1, taimen1 As Integer
        Dim kakumen1, taimen2 As Integer

        ' (taka1, menkei1, taimen1) are the half base, height and equal side of the end triangles,
        ' scaled by taimen2: 3-4-5 by 1 to 5, 8-15-17 by 1, or 4-3-5 by 1 to 4.
        Select Case rnd.Next(0, 3)
            Case 0
                taka1 = 3
                menkei1 = 4
                taimen1 = 5
                taimen2 = rnd.Next(1, 6)
                menkei = 2 * taka1 * taimen2
                kakumen = menkei1 * taimen2
                taimen = taimen1 * taimen2
            Case 1
                taka1 = 8
                menkei1 = 15
                taimen1 = 17
                taimen2 = 1
                menkei = 2 * taka1 * taimen2
                kakumen = menkei1 * taimen2
                taimen = taimen1 * taimen2
            Case 2
                taka1 = 4
                menkei1 = 3
                taimen1 = 5
                taimen2 = rnd.Next(1, 5)
                menkei = 2 * taka1 * taimen2
                kakumen = menkei1 * taimen2
                taimen = taimen1 * taimen2
        End Select

        ' The rectangle side (labelled on 8–6) and the prism height follow a and b. Both are
        ' rounded to Integer before the labels and the answers use them, so the two agree. For
        ' example, menkei = 12, a = 6, b = 8 give kakumen1 = 9 and taka = 1200/72 = 16.67, stored
        ' as 17.
        kakumen1 = menkei * a / b
        Dim taka As Integer = menkei * 100 / 9 / b
        ' Points 4, 5 and 6 sit rr pixels above 1, 2 and 3; point 7 completes the parallelogram
        ' 1–2–7–3, and 8 sits above 7.
        xx(3) = x0 + x1
        yy(3) = y0 - y1
        xx(4) = xx(1)
        yy(4) = y0 - rr
        xx(5) = xx(2)
        yy(5) = yy(2) - rr
        xx(6) = xx(3)
        yy(6) = yy(3) - rr
        xx(7) = xx(3) - xx(9)
        yy(7) = yy(3) - yy(9)
        xx(8) = xx(7)
        yy(8) = yy(7) - rr
        ' 9 and 12 are the midpoints of 5–8 and 4–6. The triangle apexes 10 and 13 are pushed out
        ' from them in opposite directions along rr1, by a length scaled by menkei1/taka1; 11 and
        ' 14 are the same apexes on the lower hexagon.
        xx(9) = xx(5) / 2 + xx(8) / 2
        yy(9) = yy(5) / 2 + yy(8) / 2
        xx(12) = xx(4) / 2 + xx(6) / 2
        yy(12) = yy(4) / 2 + yy(6) / 2
        xx(10) = xx(9) - rr * b / 18 * menkei1 / taka1 * Math.Cos(rr1 / 180 * Math.PI)
        yy(10) = yy(9) - rr * b / 18 * menkei1 / taka1 * Math.Sin(rr1 / 180 * Math.PI)
        xx(13) = xx(12) + rr * b / 18 * menkei1 / taka1 * Math.Cos(rr1 / 180 * Math.PI)
        yy(13) = yy(12) + rr * b / 18 * menkei1 / taka1 * Math.Sin(rr1 / 180 * Math.PI)
        xx(11) = xx(10)
        yy(11) = yy(10) + rr
        xx(14) = xx(13)
        yy(14) = yy(13) + rr

        ' x1 and y1 are reused as the shift that centres the figure between apexes 10 and 13
        ' horizontally and between points 1 and 8 vertically.
        x1 = xx(10) / 2 + xx(13) / 2 - x0
        y1 = yy(1) / 2 + yy(8) / 2 - y0
        For i As Integer = 1 To 15
            xx(i) = xx(i) - x1
            yy(i) = yy(i) - y1
        Next
        g3.FillRectangle(Brushes.White, 0, 0, PictureBox3.Width, PictureBox3.Height)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, PictureBox1.Width, PictureBox1.Height)
        g.DrawString("六角柱の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)
        ' Caption stating that the base is point-symmetric (底面は点対称).
        g.DrawString("底面は点対称", fnt, Brushes.Black, 0, 520)

        g.DrawLine(pen2b, xx(1), yy(1), xx(2), yy(2))
        g.DrawLine(pen2b, xx(4), yy(4), xx(5), yy(5))
        g.DrawLine(pen2b, xx(1), yy(1), xx(4), yy(4))
        g.DrawLine(pen2b, xx(2), yy(2), xx(5), yy(5))

        ' Hidden edges use the dashed pen: 3–6, 7–3, 7–8, 7–11 and 3–14.
        g.DrawLine(hpen, xx(3), yy(3), xx(6), yy(6))

        g.DrawLine(pen1b, xx(5), yy(5), xx(8), yy(8))
        g.DrawLine(pen2b, xx(6), yy(6), xx(8), yy(8))
        g.DrawLine(pen2b, xx(5), yy(5), xx(10), yy(10))
        g.DrawLine(pen2b, xx(10), yy(10), xx(8), yy(8))

        g.DrawLine(pen2b, xx(6), yy(6), xx(13), yy(13))
        g.DrawLine(pen2b, xx(13), yy(13), xx(4), yy(4))

        g.DrawLine(hpen, xx(7), yy(7), xx(3), yy(3))
        g.DrawLine(hpen, xx(7), yy(7), xx(8), yy(8))
        g.DrawLine(pen2b, xx(2), yy(2), xx(11), yy(11))
        g.DrawLine(pen2b, xx(10), yy(10), xx(11), yy(11))
        g.DrawLine(hpen, xx(7), yy(7), xx(11), yy(11))

        g.DrawLine(pen2b, xx(1), yy(1), xx(14), yy(14))
        g.DrawLine(pen2b, xx(14), yy(14), xx(13), yy(13))
        g.DrawLine(hpen, xx(3), yy(3), xx(14), yy(14))

        ' Thin line from apex 10 to midpoint 9, the triangle's height, which is labelled kakumen
        ' and marked with a right angle at 9.
        g.DrawLine(pen1b, xx(10), yy(10), xx(9), yy(9))
        ' Labels: base menkei on 5–8, height kakumen, equal sides taimen on 5–10 and 10–8,
        ' rectangle side kakumen1 on 8–6 and prism height taka on 13–14.
        senho(xx(5), yy(5), xx(8), yy(8), 2, menkei.ToString, 1)
        senho(xx(10), yy(10), xx(9), yy(9), 1, kakumen.ToString, 1)
        senho(xx(5), yy(5), xx(10), yy(10), 1, taimen.ToString, 1)
        senho(xx(10), yy(10), xx(8), yy(8), 1, taimen.ToString, 1)
        senho(xx(8), yy(8), xx(6), yy(6), 2, kakumen1.ToString, 1)
        senho(xx(13), yy(13), xx(14), yy(14), 2, taka.ToString, 1)

        rkaku3(xx(5), yy(5), xx(9), yy(9), xx(10), yy(10))

        ' Base area = rectangle menkei·kakumen1 + two triangles of menkei·kakumen/2. Perimeter =
        ' four sides taimen + two sides kakumen1. Surface = perimeter·taka + 2·base; volume =
        ' base·taka.
        Dim hyomen As Integer = (taimen * 4 + 2 * kakumen1) * taka + (kakumen1 * menkei + menkei * kakumen) * 2
        monkota(3) = hyomen
        Dim tikei As Integer = (kakumen1 * menkei + menkei * kakumen) * taka
        monkota(4) = tikei
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws a right-angle mark at vertex (fx2, fy2) between the rays to (fx1, fy1) and (fx3, fy3).
    ''' It steps 20 pixels along each ray and draws the two sides that meet at the far corner, found
    ''' by adding both steps. The angles are held in whole degrees. For example, vertex (0, 0) with
    ''' rays to (100, 0) and (0, 100) gives (20, 0) and (0, 20), both joined to (20, 20).
    ''' </summary>
    Sub rkaku3(ByVal fx1 As Integer, ByVal fy1 As Integer, ByVal fx2 As Integer, ByVal fy2 As Integer, ByVal fx3 As Integer, ByVal fy3 As Integer)
        Dim x0, y0, x1, y1, x2, y2 As Integer
        Dim rr As Integer
        Dim theta1, theta2 As Integer
        rr = 20
        x0 = fx2
        y0 = fy2
        x1 = fx1
        y1 = fy1
        x2 = fx3
        y2 = fy3
        '傾き計算

        theta1 = Math.Atan2(y1 - y0, x1 - x0) * 180 / Math.PI
        theta2 = Math.Atan2(y2 - y0, x2 - x0) * 180 / Math.PI

        Dim rxa1, rya1 As Integer
        rxa1 = x0 + rr * Math.Cos(theta1 / 180 * Math.PI)
        rya1 = y0 + rr * Math.Sin(theta1 / 180 * Math.PI)
        Dim rxa2, rya2 As Integer
        rxa2 = x0 + rr * Math.Cos(theta2 / 180 * Math.PI)
        rya2 = y0 + rr * Math.Sin(theta2 / 180 * Math.PI)
        Dim rxa3, rya3 As Integer
        rxa3 = rxa1 + rxa2 - x0
        rya3 = rya1 + rya2 - y0
        g.DrawLine(pen1b, rxa1, rya1, rxa3, rya3)
        g.DrawLine(pen1b, rxa2, rya2, rxa3, rya3)
    End Sub
    ''' <summary>
    ''' Draws a right-angle mark at (rx, ry) between the directions kk and kk + 90 degrees,
    ''' clockwise on screen. Point 66 lies 20 pixels along kk, point 67 20 pixels along kk + 90, and
    ''' point 68 is the far corner, found by adding both steps.
    ''' </summary>
    Sub rkaku(ByVal rx As Integer, ByVal ry As Integer, ByVal kk As Integer)
        Dim x66, x67, x68, y66, y67, y68 As Integer
        x66 = rx - 20 * Math.Sin((kk - 90) / 180 * Math.PI)
        y66 = ry + 20 * Math.Cos((kk - 90) / 180 * Math.PI)
        x67 = rx - 20 * Math.Cos((kk - 90) / 180 * Math.PI)
        y67 = ry - 20 * Math.Sin((kk - 90) / 180 * Math.PI)
        x68 = x66 + x67 - rx
        y68 = y66 + y67 - ry
        g.DrawLine(pen1b, x66, y66, x68, y68)
        g.DrawLine(pen1b, x67, y67, x68, y68)
    End Sub

    ''' <summary>
    ''' Opens Form35; this button is shown only after problem 5 is generated from Button5.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Form35.Show()
    End Sub

    ''' <summary>
    ''' Problem 1: a triangular prism. Its isosceles end triangle has base 2–3 through centre 1 and
    ''' apex 4, and the whole triangle is raised henhani2 pixels to 5–8. Answers go to monkota(1)
    ''' and (2).
    ''' </summary>
    Sub mon1()
        monnum = 1

        Dim xx(12) As Integer
        Dim yy(12) As Integer
        hpen.DashPattern = {5, 5, 5, 5}
        Dim x0, y0, h As Integer
        Dim rr1, rr2 As Single
        Dim n As Integer
        x0 = 300
        y0 = 300
        ' h is half the drawn base edge in pixels (150–170); edge 2–3 runs through point 1 at
        ' angle rr1 (10–24 degrees).
        h = 150 + rnd.Next(0, 21)
        n = 9
        xx(1) = x0
        yy(1) = y0
        rr1 = 10 + rnd.Next(0, 15)
        rr2 = 40 + rnd.Next(0, 5)
        Dim aa1, aa2, bb As Integer
        aa1 = h * Math.Cos(rr1 / 180 * Math.PI)
        bb = h * Math.Sin(rr1 / 180 * Math.PI)
        xx(2) = x0 - aa1
        yy(2) = y0 - bb
        xx(3) = x0 + aa1
        yy(3) = y0 + bb

        Dim menkei, kakumen, taimen As Integer
        Dim taka1, menkei1, taimen1 As Integer
        Dim taimen2 As Integer

        ' (taka1, menkei1, taimen1) are the half base, height and equal side of the end triangle:
        ' 8-15-17 scaled by 1 to 2, 5-12-13 scaled by 1 to 3, or 3-4-5 scaled by 1 to 5. The full
        ' base menkei = 2·taka1·taimen2 is therefore even.
        Select Case rnd.Next(0, 3)
            Case 0
                taka1 = 8
                menkei1 = 15
                taimen1 = 17
                taimen2 = rnd.Next(1, 3)
                menkei = 2 * taka1 * taimen2
                kakumen = menkei1 * taimen2
                taimen = taimen1 * taimen2
            Case 1
                taka1 = 5
                menkei1 = 12
                taimen1 = 13
                taimen2 = rnd.Next(1, 4)
                menkei = 2 * taka1 * taimen2
                kakumen = menkei1 * taimen2
                taimen = taimen1 * taimen2
            Case 2
                taka1 = 3
                menkei1 = 4
                taimen1 = 5
                taimen2 = rnd.Next(1, 6)
                menkei = 2 * taka1 * taimen2
                kakumen = menkei1 * taimen2
                taimen = taimen1 * taimen2
        End Select

        ' Apex 4 lies 0.9·h·menkei1/taka1 pixels from 1 at angle rr2 (40–44 degrees), so the drawn
        ' height keeps the triangle's height-to-half-base ratio, scaled by 0.9.
        aa2 = h * n / 10 * Math.Cos(rr2 / 180 * Math.PI) * menkei1 / taka1
        bb = h * n / 10 * Math.Sin(rr2 / 180 * Math.PI) * menkei1 / taka1
        xx(4) = xx(1) + aa2
        yy(4) = yy(1) - bb
        '変化の変数の範囲
        Dim henhani1, henhani2, henhani3 As Integer
        ' henhani1 (5–13) sets the prism length in tenths of the half base, in both units:
        ' henhani2 in pixels of h and henhani3 in cm of menkei/2. For example, menkei = 12 and
        ' henhani1 = 5 give 3 cm.
        henhani1 = rnd.Next(5, 14)
        henhani2 = h * henhani1 / 10
        henhani3 = (menkei / 2) * henhani1 / 10
        ' Points 5–8 are points 1–4 raised by henhani2 pixels.
        xx(5) = xx(1)
        yy(5) = yy(1) - henhani2
        xx(6) = xx(2)
        yy(6) = yy(2) - henhani2
        xx(7) = xx(3)
        yy(7) = yy(3) - henhani2
        xx(8) = xx(4)
        yy(8) = yy(4) - henhani2

        Dim hanni1, hanni2 As Integer
        ' The horizontal centre uses point 2 and whichever of 3 and 4 lies further right; the
        ' vertical centre uses points 3 and 8.
        If xx(3) > xx(4) Then
            hanni1 = xx(2) / 2 + xx(3) / 2 - x0
        Else
            hanni1 = xx(2) / 2 + xx(4) / 2 - x0
        End If
        hanni2 = yy(3) / 2 + yy(8) / 2 - y0
        For i As Integer = 1 To 8
            xx(i) = xx(i) - hanni1
            yy(i) = yy(i) - hanni2
        Next
        g3.FillRectangle(Brushes.White, 0, 0, PictureBox3.Width, PictureBox3.Height)
        PictureBox3.Image = img3

        g.FillRectangle(Brushes.White, 0, 0, PictureBox1.Width, PictureBox1.Height)
        g.DrawString("三角柱の表面積と体積を求めなさい。", fnt, Brushes.Black, 0, 0)

        g.DrawLine(pen2b, xx(6), yy(6), xx(7), yy(7))
        g.DrawLine(pen2b, xx(8), yy(8), xx(6), yy(6))
        g.DrawLine(pen2b, xx(8), yy(8), xx(7), yy(7))
        g.DrawLine(pen1b, xx(8), yy(8), xx(5), yy(5))

        g.DrawLine(pen2b, xx(6), yy(6), xx(2), yy(2))
        g.DrawLine(pen2b, xx(7), yy(7), xx(3), yy(3))
        g.DrawLine(pen2b, xx(2), yy(2), xx(3), yy(3))

        ' xx(8) equals xx(4), so this asks whether the apex lies left of corner 3. If so, all
        ' three edges at 4 are hidden; otherwise 3–4 and 4–8 are on the outline and only 4–2 is
        ' dashed.
        If xx(3) > xx(8) Then
            g.DrawLine(hpen, xx(4), yy(4), xx(2), yy(2))
            g.DrawLine(hpen, xx(3), yy(3), xx(4), yy(4))
            g.DrawLine(hpen, xx(4), yy(4), xx(8), yy(8))
        Else
            g.DrawLine(pen2b, xx(4), yy(4), xx(8), yy(8))
            g.DrawLine(pen2b, xx(3), yy(3), xx(4), yy(4))
            g.DrawLine(hpen, xx(4), yy(4), xx(2), yy(2))
        End If

        ' Labels: triangle height kakumen on 5–8, base menkei on 2–3, prism length henhani3 on
        ' 2–6, and equal sides taimen on 6–8 and 7–8.
        senho(xx(5), yy(5), xx(8), yy(8), 2, kakumen.ToString, 1)
        senho(xx(2), yy(2), xx(3), yy(3), 2, menkei.ToString, 1)
        senho(xx(2), yy(2), xx(6), yy(6), 2, henhani3.ToString, 1)
        senho(xx(6), yy(6), xx(8), yy(8), 1, taimen.ToString, 1)
        senho(xx(7), yy(7), xx(8), yy(8), 2, taimen.ToString, 1)
        ' Right-angle mark at 5, between the base edge toward 6 and the height toward 8.
        rkaku3(xx(6), yy(6), xx(5), yy(5), xx(8), yy(8))

        ' Surface: two triangles of menkei·kakumen/2 each, plus three rectangles henhani3 long.
        ' Volume: menkei·kakumen/2·henhani3, exact because menkei is even. For example, 6, 4, 5
        ' and a length of 3 give 24 + 3·16 = 72 and 36.
        Dim hyomen As Integer = menkei * kakumen + henhani3 * (menkei + taimen + taimen)
        Dim tikei As Integer = menkei * kakumen * henhani3 / 2
        monkota(1) = hyomen
        monkota(2) = tikei
        PictureBox1.Image = img
    End Sub

    ''' <summary>
    ''' Opens Form36; this button is shown only after problem 6 is generated from Button6.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Form36.Show()
    End Sub
    ''' <summary>
    ''' Draws a dimension mark for segment A–B: a dashed curve from A to B bowing to one side, with
    ''' the text sh near its middle. syurui 1 bows to the left of A→B as seen on screen (upward when
    ''' B is right of A), and 2 bows to the right. When sen is 0, sh is written in the italic font;
    ''' any other value appends cm.
    ''' </summary>
    Sub senho(ByVal ax As Integer, ByVal ay As Integer, ByVal bx As Integer, ByVal by As Integer, ByVal syurui As Integer, ByVal sh As String, ByVal sen As Integer)
        Dim cx, cy, ex, ey, mx2, my2 As Integer
        npen.DashPattern = {4, 4, 4, 4}
        ' Direction of A→B, in whole degrees.
        Dim deg As Integer = Math.Atan2(by - ay, bx - ax) * 180 / Math.PI
        Dim mx As Integer = ax / 2 + bx / 2
        Dim my As Integer = ay / 2 + by / 2
        Dim kx, ky As Integer
        Select Case syurui
            Case 1
                ' (cos(90 - deg), -sin(90 - deg)) equals (sin deg, -cos deg), a unit vector at
                ' right angles to A→B. C and E sit at the quarter points moved 25 pixels along it,
                ' and M at the middle moved 32 pixels. For example, A (100, 100) and B (200, 100)
                ' give deg 0, C (125, 75), E (175, 75) and M (150, 68).
                cx = (bx + 3 * ax) / 4 + 25 * Math.Cos((90 - deg) / 180 * Math.PI)
                cy = (by + 3 * ay) / 4 - 25 * Math.Sin((90 - deg) / 180 * Math.PI)
                ex = (ax + 3 * bx) / 4 + 25 * Math.Cos((90 - deg) / 180 * Math.PI)
                ey = (ay + 3 * by) / 4 - 25 * Math.Sin((90 - deg) / 180 * Math.PI)
                mx2 = mx + 32 * Math.Cos((90 - deg) / 180 * Math.PI)
                my2 = my - 32 * Math.Sin((90 - deg) / 180 * Math.PI)
                If sen = 0 Then
                    kx = -15
                    ky = -30
                Else
                    ' The text is moved left 15 pixels per character plus 5 more, and up 20; "12"
                    ' with M at (150, 68) is drawn from (115, 48).
                    kx = sh.Length * -15 - 5
                    ky = -20
                End If
            Case 2
                ' Mirror of case 1 on the other side of A–B; the text is shifted 10 pixels less to
                ' the left than in case 1.
                cx = (bx + 3 * ax) / 4 - 25 * Math.Cos((90 - deg) / 180 * Math.PI)
                cy = (by + 3 * ay) / 4 + 25 * Math.Sin((90 - deg) / 180 * Math.PI)
                ex = (ax + 3 * bx) / 4 - 25 * Math.Cos((90 - deg) / 180 * Math.PI)
                ey = (ay + 3 * by) / 4 + 25 * Math.Sin((90 - deg) / 180 * Math.PI)
                mx2 = mx - 32 * Math.Cos((90 - deg) / 180 * Math.PI)
                my2 = my + 32 * Math.Sin((90 - deg) / 180 * Math.PI)
                If sen = 0 Then
                    kx = -15
                    ky = -30
                Else
                    kx = sh.Length * -15 + 5
                    ky = -20
                End If
        End Select

        Dim pa As New Point(ax, ay)
        Dim pc As New Point(cx, cy)
        Dim pe As New Point(ex, ey)
        Dim pb As New Point(bx, by)
        Dim pm As New Point(mx2, my2)
        Dim pts() As Point = New Point() {pa, pc, pm, pe, pb}
        ' Cardinal spline with tension 0.5, which passes through all five points A, C, M, E and B.
        g.DrawCurve(npen, pts, 0.5)
        If sen = 0 Then
            g.DrawString(sh, fnte, Brushes.Black, mx2 + kx, my2 + ky)
        Else
            g.DrawString(sh & "cm", fnt1, Brushes.Black, mx2 + kx, my2 + ky)
        End If
    End Sub
    ''' <summary>
    ''' Same computation as senho, but draws on the second bitmap through g2 instead of on the
    ''' problem bitmap.
    ''' </summary>
    Sub senhog2(ByVal ax As Integer, ByVal ay As Integer, ByVal bx As Integer, ByVal by As Integer, ByVal syurui As Integer, ByVal sh As String, ByVal sen As Integer)
        Dim cx, cy, ex, ey, mx2, my2 As Integer
        npen.DashPattern = {4, 4, 4, 4}
        Dim deg As Integer = Math.Atan2(by - ay, bx - ax) * 180 / Math.PI
        Dim mx As Integer = ax / 2 + bx / 2
        Dim my As Integer = ay / 2 + by / 2
        Dim kx, ky As Integer
        Select Case syurui
            Case 1
                cx = (bx + 3 * ax) / 4 + 25 * Math.Cos((90 - deg) / 180 * Math.PI)
                cy = (by + 3 * ay) / 4 - 25 * Math.Sin((90 - deg) / 180 * Math.PI)
                ex = (ax + 3 * bx) / 4 + 25 * Math.Cos((90 - deg) / 180 * Math.PI)
                ey = (ay + 3 * by) / 4 - 25 * Math.Sin((90 - deg) / 180 * Math.PI)
                mx2 = mx + 32 * Math.Cos((90 - deg) / 180 * Math.PI)
                my2 = my - 32 * Math.Sin((90 - deg) / 180 * Math.PI)
                If sen = 0 Then
                    kx = -15
                    ky = -30
                Else
                    kx = sh.Length * -15 - 5
                    ky = -20
                End If
            Case 2
                cx = (bx + 3 * ax) / 4 - 25 * Math.Cos((90 - deg) / 180 * Math.PI)
                cy = (by + 3 * ay) / 4 + 25 * Math.Sin((90 - deg) / 180 * Math.PI)
                ex = (ax + 3 * bx) / 4 - 25 * Math.Cos((90 - deg) / 180 * Math.PI)
                ey = (ay + 3 * by) / 4 + 25 * Math.Sin((90 - deg) / 180 * Math.PI)
                mx2 = mx - 32 * Math.Cos((90 - deg) / 180 * Math.PI)
                my2 = my + 32 * Math.Sin((90 - deg) / 180 * Math.PI)
                If sen = 0 Then
                    kx = -15
                    ky = -30
                Else
                    kx = sh.Length * -15 + 5
                    ky = -20
                End If
        End Select

        Dim pa As New Point(ax, ay)
        Dim pc As New Point(cx, cy)
        Dim pe As New Point(ex, ey)
        Dim pb As New Point(bx, by)
        Dim pm As New Point(mx2, my2)
        Dim pts() As Point = New Point() {pa, pc, pm, pe, pb}
        g2.DrawCurve(npen, pts, 0.5)
        If sen = 0 Then
            g2.DrawString(sh, fnte, Brushes.Black, mx2 + kx, my2 + ky)
        Else
            g2.DrawString(sh & "cm", fnt1, Brushes.Black, mx2 + kx, my2 + ky)
        End If
    End Sub
    ''' <summary>
    ''' Builds a worksheet of all six problems on canvas. Each generator redraws img, so img is
    ''' copied, scaled to 480×480, right after each call and before the next one. kazu moves each
    ''' pair of problems down 645 pixels; the left figure goes at x 150 and the right at x 800, each
    ''' with its number 100 pixels to the left and an answer caption at y 565 + kazu. Each generator
    ''' writes its own monkota slots, so all answers remain, and monnum ends at 6.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Form32.Show()
        ' Clears the whole sheet so nothing from an earlier worksheet remains.
        gc.FillRectangle(Brushes.White, 0, 0, 1300, 1935)
        Dim hen1 As String
        hen1 = "下図の問題に答えなさい。"
        gc.DrawString(hen1, fnt, Brushes.Black, 0, 0)
        Dim kazu As Integer = 0

        mon1()
        ' Copies img now, before mon2 overwrites it.
        gc.DrawImage(img, 150, 100 + kazu, 480, 480)
        mon2()
        gc.DrawImage(img, 800, 100 + kazu, 480, 480)
        hen1 = "(1)"
        gc.DrawString(hen1, fnt, Brushes.Black, 50, 50 + kazu)
        hen1 = "表面積　　　　　　体積"
        gc.DrawString(hen1, fnts, Brushes.Black, 150, 110 + 455 + kazu)
        hen1 = "(2)"
        gc.DrawString(hen1, fnt, Brushes.Black, 700, 50 + kazu)
        hen1 = "表面積　　　　　　体積"
        gc.DrawString(hen1, fnts, Brushes.Black, 800, 110 + 455 + kazu)

        ' Second row: problems 3 and 4.
        kazu = 645
        mon3()
        gc.DrawImage(img, 150, 100 + kazu, 480, 480)
        mon4()
        gc.DrawImage(img, 800, 100 + kazu, 480, 480)
        hen1 = "(3)"
        gc.DrawString(hen1, fnt, Brushes.Black, 50, 50 + kazu)
        hen1 = "表面積　　　　　　体積"
        gc.DrawString(hen1, fnts, Brushes.Black, 150, 110 + 455 + kazu)
        hen1 = "(4)"
        gc.DrawString(hen1, fnt, Brushes.Black, 700, 50 + kazu)
        hen1 = "表面積　　　　　　体積"
        gc.DrawString(hen1, fnts, Brushes.Black, 800, 110 + 455 + kazu)

        ' Third row: problems 5 and 6, ending at y 1870.
        kazu = 645 * 2
        mon5()
        gc.DrawImage(img, 150, 100 + kazu, 480, 480)
        mon6()
        gc.DrawImage(img, 800, 100 + kazu, 480, 480)
        hen1 = "(5)"
        gc.DrawString(hen1, fnt, Brushes.Black, 50, 50 + kazu)
        hen1 = "体積"
        ' Problem 5 asks only for the volume, so its caption has a single field.
        gc.DrawString(hen1, fnts, Brushes.Black, 150, 110 + 455 + kazu)
        hen1 = "(6)"
        gc.DrawString(hen1, fnt, Brushes.Black, 700, 50 + kazu)
        hen1 = "表面積　　　　　　体積"
        gc.DrawString(hen1, fnts, Brushes.Black, 800, 110 + 455 + kazu)

        ' Gives the finished sheet to Form32's PictureBox1, which shows canvas itself.
        Form32.PictureBox1.Image = canvas
        Form33.Show()

    End Sub

    ''' <summary>
    ''' Clicking the figure asks whether to copy it. SetDataObject with True asks the clipboard to
    ''' keep the image after the program exits, and nothing is copied while PictureBox1 has no
    ''' image.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        Dim result = MessageBox.Show("クリックボードにコピーしますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If result = DialogResult.Yes Then
            With PictureBox1
                If Not .Image Is Nothing Then
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With
            MessageBox.Show("クリックボードにコピーしました。")
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Both extra buttons start hidden until problem 5 or problem 6 is generated.
    ''' </summary>
    Private Sub Form31_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Button10.Hide()
        Button11.Hide()
    End Sub

    ''' <summary>
    ''' Closes the default instances of Form2, Form32, Form33, Form35 and Form36 together with this
    ''' form.
    ''' </summary>
    Private Sub Form31_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Form2.Close()
        Form32.Close()
        Form33.Close()
        Form35.Close()
        Form36.Close()
    End Sub


End Class
