' Draws a three-tier stepped block, made of 5×5, 3×3 and 1×1 square slabs of 80-pixel cells
' stacked on one axis, as a black wire frame that the user turns about two axes. zukei4 rebuilds
' the grid points, rotates them about (300,300,300) with zturn, xturn and yturn, drops z, and
' paints the edges into the shared bitmap that PictureBox1 shows. The angles a1 and a2 are set by
' the text boxes and Button5 or by the scroll bars, which then call zukei4. Far tiers are painted
' first, and each nearer tier's outline is filled white before its edges go on top.
Imports System.Drawing.Drawing2D

Public Class Form36
    ''' <summary>
    ''' The one drawing surface for the whole form. Each call to zukei4 clears and repaints this
    ''' same bitmap, and anything outside 600×600 pixels is clipped.
    ''' </summary>
    Dim img As New Bitmap(600, 600)
    ''' <summary>
    ''' Created once with the form and kept for its lifetime, so every drawing call lands in img
    ''' rather than on the screen. PictureBox1 shows the result only once zukei4 assigns img to it.
    ''' </summary>
    Dim g As Graphics = Graphics.FromImage(img)
    ''' <summary>
    ''' Pens of several widths and colours. Every DrawLine in zukei4 uses pen2b, so changing that
    ''' pen changes the whole picture.
    ''' </summary>
    Dim pen1b As New Pen(Color.Black, 1)
    Dim pen2b As New Pen(Color.Black, 2)
    Dim pen2a As New Pen(Color.Blue, 2)
    Dim pen1a As New Pen(Color.Blue, 1)
    Dim pen3b As New Pen(Color.Black, 3)
    Dim pen4b As New Pen(Color.Black, 4)
    Dim hpen As New Pen(Color.Black, 1)
    Dim npen As New Pen(Color.Black, 1)
    ''' <summary>
    ''' Degrees about the Z axis. This rotation is applied first, and its range also picks the
    ''' drawing case.
    ''' </summary>
    Dim a1 As Integer 'Z軸周り
    ''' <summary>
    ''' Degrees about the X axis. It is applied after the Z rotation, and its range picks which
    ''' group of drawing cases is used.
    ''' </summary>
    Dim a2 As Integer 'X軸周り
    ''' <summary>
    ''' Degrees about the Y axis. zukei4 sets it to 0 before use, so the Y pass never moves a point.
    ''' </summary>
    Dim a3 As Integer 'Y軸周り

    ''' <summary>
    ''' Redraws the block from scratch using the current a1 and a2. The steps run in order: build
    ''' the points, rotate them, clear the bitmap, pick a case, paint the edges, and publish the
    ''' image. Callers must set a1 and a2 before calling.
    ''' </summary>
    Sub zukei4()

        ' Index 0 holds the rotation centre. Indices 1–36, 37–72, 73–108 and 109–144 are four
        ' horizontal layers, each a 6×6 grid stored as column + row*6, with columns 1–6 and rows
        ' 0–5.
        Dim x(200) As Integer
        Dim y(200) As Integer
        Dim z(200) As Integer
        Dim i, j As Integer
        ' These arrays receive the Integer(3) results of the turn functions. Elements 1, 2 and 3
        ' are x, y and z, and element 0 is not used.
        Dim xhensu(3), yhensu(3), zhensu(3) As Integer
        hpen.DashPattern = New Single() {5, 5, 5, 5}
        ' Forcing a3 to 0 makes the Y-axis pass leave each point as it is.
        a3 = 0
        ' This centre is also the pivot for all three rotations, so the block turns about the
        ' middle of the canvas.
        x(0) = 300 : y(0) = 300 : z(0) = 300
        Dim ww As Integer
        ' Cell size in pixels. The x and y grids span 5*ww = 400, and the four layers are ww apart
        ' in z.
        ww = 80
        For j = 0 To 5
            For i = 1 To 6
                ' Works out to 100 + 80*(i-1). Column i=1 gives x=100 and i=6 gives x=500, for
                ' every row j.
                x(i + j * 6) = CInt(300 - ww * 2 - ww / 2 + ww * (i - 1))
            Next
        Next
        For j = 0 To 5
            For i = 1 To 6
                ' Works out to 500 - 80*j. Row j=0 gives y=500 and row 5 gives y=100, so index 1
                ' is the corner (100,500) and index 36 is (500,100).
                y(i + j * 6) = CInt(300 + ww * 2 + ww / 2 - ww * j)
            Next
        Next
        For i = 1 To 36
            ' The first layer sits at z = 300 + 80 + 40 = 420.
            z(i) = CInt(300 + ww + ww / 2)
        Next

        '---------------------------------------------------------------------
        For j = 0 To 5
            ' The second layer repeats the same x/y grid at indices 37–72. Adding 36 to an index
            ' moves it straight down one layer.
            For i = 1 To 6
                x(i + j * 6 + 36) = CInt(300 - ww * 2 - ww / 2 + ww * (i - 1))
            Next
        Next
        For j = 0 To 5
            For i = 1 To 6
                y(i + j * 6 + 36) = CInt(300 + ww * 2 + ww / 2 - ww * j)
            Next
        Next
        For i = 1 To 36
            ' The second layer sits at z = 340, so layers 1 and 2 are the two faces of the 5×5
            ' base slab.
            z(i + 36) = CInt(300 + (ww / 2))
        Next
        '---------------------------------------------------------------------

        For j = 0 To 5
            ' The third layer repeats the grid at indices 73–108.
            For i = 1 To 6
                x(i + j * 6 + 72) = CInt(300 - ww * 2 - ww / 2 + ww * (i - 1))
            Next
        Next
        For j = 0 To 5
            For i = 1 To 6
                y(i + j * 6 + 72) = CInt(300 + ww * 2 + ww / 2 - ww * j)
            Next
        Next
        For i = 1 To 36
            ' The third layer sits at z = 260. The middle 3×3 tier spans layers 2 and 3.
            z(i + 72) = CInt(300 - ww / 2)
        Next

        '---------------------------------------------------------------------

        For j = 0 To 5
            ' The fourth layer repeats the grid at indices 109–144.
            For i = 1 To 6
                x(i + j * 6 + 108) = CInt(300 - ww * 2 - ww / 2 + ww * (i - 1))
            Next
        Next
        For j = 0 To 5
            For i = 1 To 6
                y(i + j * 6 + 108) = CInt(300 + ww * 2 + ww / 2 - ww * j)
            Next
        Next
        For i = 1 To 36
            ' The fourth layer sits at z = 180. The top 1×1 tier spans layers 3 and 4.
            z(i + 108) = CInt(300 - ww / 2 - ww)
        Next

        '---------------------------------------------------------------------
        For i = 1 To 200
            ' Z-axis pass using a1. The three passes run one after another over the same arrays,
            ' and rotations do not commute, so swapping the passes would change the picture. For
            ' example, a1=90 sends index 1 from (100,500) to (100,100).
            xhensu = zturn(x(0), y(0), z(0), x(i), y(i), z(i), a1)
            ' Writing back in place lets the next pass read the already-turned point. Each pass
            ' rounds to Integer, so small errors can add up across passes.
            x(i) = xhensu(1)
            y(i) = xhensu(2)
            z(i) = xhensu(3)
        Next

        For i = 1 To 200
            ' X-axis pass using a2. It tilts the Z-turned points about the horizontal line through
            ' the centre.
            yhensu = xturn(x(0), y(0), z(0), x(i), y(i), z(i), a2)
            x(i) = yhensu(1)
            y(i) = yhensu(2)
            z(i) = yhensu(3)
        Next

        For i = 1 To 200
            ' Y-axis pass using a3, which is 0 here. cos 0 = 1 and sin 0 = 0, so every point comes
            ' back unchanged.
            zhensu = yturn(x(0), y(0), z(0), x(i), y(i), z(i), a3)
            x(i) = zhensu(1)
            y(i) = zhensu(2)
            z(i) = zhensu(3)
        Next

        ' The bitmap is reused, so the previous frame must be wiped before drawing. The white also
        ' serves as the hiding colour in the fills below.
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)

        ' Selects one of eight fixed drawing orders. Each order lists which grid edges are visible
        ' and which outlines get filled white for one range of viewing angles.
        Dim a2n As Integer
        ' Two ranges of a2 share one table, and the other two ranges share a second table. Within
        ' each table the quarter that a1 falls in decides the case. For example, a1=90 and a2=0
        ' give case 3, and a1=-45 and a2=-45 give case 8. If either angle is outside -190..190,
        ' a2n stays 0, no case below matches, and only the white background is shown.
        Select Case a2
            ' Uses the same a1 mapping as a2 in 0..89: quarters map to 2, 1, 4 and 3.
            Case -190 To -91
                Select Case a1
                    Case -190 To -91
                        a2n = 2
                    Case -90 To -1
                        a2n = 1
                    Case 0 To 89
                        a2n = 4

                    Case 90 To 190
                        a2n = 3
                End Select

            ' Uses the same a1 mapping as a2 in 90..190: quarters map to 7, 8, 5 and 6.
            Case -90 To -1
                Select Case a1
                    Case -190 To -91
                        a2n = 7
                    Case -90 To -1
                        a2n = 8
                    Case 0 To 89
                        a2n = 5

                    Case 90 To 190
                        a2n = 6
                End Select
            Case 0 To 89
                Select Case a1
                    Case -190 To -91
                        a2n = 2
                    Case -90 To -1
                        a2n = 1
                    Case 0 To 89
                        a2n = 4

                    Case 90 To 190
                        a2n = 3
                End Select
            Case 90 To 190
                Select Case a1
                    Case -190 To -91
                        a2n = 7
                    Case -90 To -1
                        a2n = 8
                    Case 0 To 89
                        a2n = 5

                    Case 90 To 190
                        a2n = 6
                End Select
        End Select
        ' Only x and y are plotted, so z is dropped after rotation. Screen y grows downward. In
        ' cases 1–4 the order runs base, middle, top; in cases 5–8 it runs top, middle, base. In
        ' both, each later tier's silhouette is filled white first so it covers lines drawn behind
        ' it.
        Select Case a2n
            ' Shows the base's layer-2 face in full. The sides drawn are row 5 (original y=100)
            ' and column 6 (original x=500), and the middle and top tiers use the matching outer
            ' row and column.
            Case 1 '上：正面 

                ' A row loop that runs only for i=5. It draws the row-5 outline edge of the base's
                ' layer-1 face.
                For i = 5 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6), y(j + i * 6), x(j + 1 + i * 6), y(j + 1 + i * 6))
                    Next
                Next

                ' Column 6 of layer 1, joining rows 0–5. This gives the outline edge on the
                ' visible column side.
                For i = 0 To 4
                    For k = 6 To 6
                        g.DrawLine(pen2b, x(k + i * 6), y(k + i * 6), x(k + 6 + i * 6), y(k + 6 + i * 6))
                    Next
                Next


                ' Every cell edge of the layer-2 face. Index j + i*6 + 36 joins column j to column
                ' j+1 within row i.
                For i = 0 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6 + 36), y(j + i * 6 + 36), x(j + 1 + i * 6 + 36), y(j + 1 + i * 6 + 36))
                    Next
                Next

                ' Edges between neighbouring rows of layer 2. k + i*6 + 36 is joined to the same
                ' column one row further on.
                For i = 0 To 4
                    For k = 1 To 6
                        g.DrawLine(pen2b, x(k + i * 6 + 36), y(k + i * 6 + 36), x(k + 6 + i * 6 + 36), y(k + 6 + i * 6 + 36))
                    Next
                Next

                ' Thickness edges of the base on its row-5 side. Each joins a layer-1 point
                ' (indices 31–36) to the layer-2 point directly below it (67–72).
                For k = 5 To 5
                    For j = 1 To 6
                        g.DrawLine(pen2b, x(j + 6 * k), y(j + 6 * k), x(j + 36 + 6 * k), y(j + 36 + 6 * k))
                    Next
                Next

                ' Thickness edges on the column-6 side, joining indices 6, 12, …, 36 to 42, 48, …,
                ' 72.
                For k = 6 To 6
                    For i = 0 To 5
                        g.DrawLine(pen2b, x(k + 6 * i), y(k + 6 * i), x(k + 36 + 6 * i), y(k + 36 + 6 * i))
                    Next
                Next

                ' Six of the middle tier's eight corners, which form its outline for this view.
                ' For example, 47 lies in layer 2 (47 - 36 = 11 = column 5 + row 1*6). The layer-3
                ' corners are 80, 83, 98 and 101.
                Dim B1 As New Point(x(65), y(65))
                Dim B2 As New Point(x(47), y(47))
                Dim B3 As New Point(x(83), y(83))
                Dim B4 As New Point(x(80), y(80))
                Dim B5 As New Point(x(98), y(98))
                Dim B6 As New Point(x(62), y(62))
                ' FillPolygon closes the outline by itself, so repeating B1 at the end adds no
                ' edge.
                Dim i7a As Point() = {B1, B2, B3, B4, B5, B6, B1}
                ' Erases the base-face grid lines that lie where the middle tier will be drawn, so
                ' they do not show through it.
                g.FillPolygon(Brushes.White, i7a)


                ' Offset 43 puts j=1, i=0 at index 44, which is layer 2, column 2, row 1. Setting
                ' i=3 reaches row 4, the middle tier's outer row on this side.
                For i = 3 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 43), y(j + i * 6 + 43), x(j + 1 + i * 6 + 43), y(j + 1 + i * 6 + 43))
                    Next
                Next

                ' Column 5 of the middle tier's layer-2 footprint (index 4 + 43 = 47), across its
                ' rows 1–4.
                For i = 0 To 2
                    For k = 4 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 43), y(k + i * 6 + 43), x(k + 6 + i * 6 + 43), y(k + 6 + i * 6 + 43))
                    Next
                Next


                ' Offset 79 is the same grid position one layer lower (80 = 44 + 36). These loops
                ' draw the full 3×3 cell face of the middle tier on layer 3.
                For i = 0 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 79), y(j + i * 6 + 79), x(j + 1 + i * 6 + 79), y(j + 1 + i * 6 + 79))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 79), y(k + i * 6 + 79), x(k + 6 + i * 6 + 79), y(k + 6 + i * 6 + 79))
                    Next
                Next

                ' Thickness edges of the middle tier on its row-4 side, joining layer 2 to layer
                ' 3. For example, k=3, i=1 joins 62 to 98.
                For k = 3 To 3
                    For i = 1 To 4
                        g.DrawLine(pen2b, x(i + 43 + 6 * k), y(i + 43 + 6 * k), x(i + 79 + 6 * k), y(i + 79 + 6 * k))
                    Next
                Next

                ' Thickness edges on the middle tier's column-5 side, joining 47, 53, 59 and 65 to
                ' 83, 89, 95 and 101.
                For k = 4 To 4
                    For i = 0 To 3
                        g.DrawLine(pen2b, x(k + 43 + 6 * i), y(k + 43 + 6 * i), x(k + 79 + 6 * i), y(k + 79 + 6 * i))
                    Next
                Next

                ' Outline of the top 1×1 tier for this view. Indices 87, 88, 93 and 94 are its
                ' layer-3 corners (column 3–4, row 2–3), and 123, 124, 129 and 130 are its layer-4
                ' corners. Filling white hides the middle-tier lines behind it.
                Dim B11 As New Point(x(94), y(94))
                Dim B21 As New Point(x(88), y(88))
                Dim B31 As New Point(x(124), y(124))
                Dim B41 As New Point(x(123), y(123))
                Dim B51 As New Point(x(129), y(129))
                Dim B61 As New Point(x(93), y(93))
                Dim i8a As Point() = {B11, B21, B31, B41, B51, B61}
                g.FillPolygon(Brushes.White, i8a)

                ' Offset 86 puts the first point at index 87, which is layer 3, column 3, row 2.
                ' With i=1 this draws the row-3 edge from 93 to 94.
                For i = 1 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 86), y(j + i * 6 + 86), x(j + 1 + i * 6 + 86), y(j + 1 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For k = 2 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 86), y(k + i * 6 + 86), x(k + 6 + i * 6 + 86), y(k + 6 + i * 6 + 86))
                    Next
                Next

                ' Offset 122 is the same square on layer 4. These loops draw all four edges of the
                ' top face, from 123 to 130.
                For i = 0 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 122), y(j + i * 6 + 122), x(j + 1 + i * 6 + 122), y(j + 1 + i * 6 + 122))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 122), y(k + i * 6 + 122), x(k + 6 + i * 6 + 122), y(k + 6 + i * 6 + 122))
                    Next
                Next

                ' Vertical edges of the top tier along row 3 (93→129 and 94→130), joining layer 3
                ' to layer 4.
                For k = 1 To 1
                    For i = 1 To 2
                        g.DrawLine(pen2b, x(i + 86 + 6 * k), y(i + 86 + 6 * k), x(i + 122 + 6 * k), y(i + 122 + 6 * k))
                    Next
                Next

                For k = 2 To 2
                    For i = 0 To 1
                        g.DrawLine(pen2b, x(k + 86 + 6 * i), y(k + 86 + 6 * i), x(k + 122 + 6 * i), y(k + 122 + 6 * i))
                    Next
                Next

            ' Same tier-by-tier order as case 1, but the visible base sides are row 0 (original
            ' y=500) and column 6. The middle and top tiers use their row-1/column-5 and
            ' row-2/column-4 edges.
            Case 2 '右側：上

                For i = 0 To 0
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6), y(j + i * 6), x(j + 1 + i * 6), y(j + 1 + i * 6))
                    Next
                Next


                For i = 0 To 4
                    For k = 6 To 6
                        g.DrawLine(pen2b, x(k + i * 6), y(k + i * 6), x(k + 6 + i * 6), y(k + 6 + i * 6))
                    Next
                Next

                For i = 0 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6 + 36), y(j + i * 6 + 36), x(j + 1 + i * 6 + 36), y(j + 1 + i * 6 + 36))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 6
                        g.DrawLine(pen2b, x(k + i * 6 + 36), y(k + i * 6 + 36), x(k + 6 + i * 6 + 36), y(k + 6 + i * 6 + 36))
                    Next
                Next

                For k = 0 To 0
                    For j = 1 To 6
                        g.DrawLine(pen2b, x(j + 6 * k), y(j + 6 * k), x(j + 36 + 6 * k), y(j + 36 + 6 * k))
                    Next
                Next

                For k = 6 To 6
                    For i = 0 To 5
                        g.DrawLine(pen2b, x(k + 6 * i), y(k + 6 * i), x(k + 36 + 6 * i), y(k + 36 + 6 * i))
                    Next
                Next

                ' This outline uses different corners from case 1 because row 0 now faces the
                ' screen. The hexagon follows that side of the middle tier.
                Dim B1 As New Point(x(47), y(47))
                Dim B2 As New Point(x(65), y(65))
                Dim B3 As New Point(x(101), y(101))
                Dim B4 As New Point(x(98), y(98))
                Dim B5 As New Point(x(80), y(80))
                Dim B6 As New Point(x(44), y(44))
                Dim i7a As Point() = {B1, B2, B3, B4, B5, B6, B1}
                g.FillPolygon(Brushes.White, i7a)


                For i = 0 To 0
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 43), y(j + i * 6 + 43), x(j + 1 + i * 6 + 43), y(j + 1 + i * 6 + 43))
                    Next
                Next

                For i = 0 To 2
                    For k = 4 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 43), y(k + i * 6 + 43), x(k + 6 + i * 6 + 43), y(k + 6 + i * 6 + 43))
                    Next
                Next


                For i = 0 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 79), y(j + i * 6 + 79), x(j + 1 + i * 6 + 79), y(j + 1 + i * 6 + 79))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 79), y(k + i * 6 + 79), x(k + 6 + i * 6 + 79), y(k + 6 + i * 6 + 79))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 4
                        g.DrawLine(pen2b, x(i + 43 + 6 * k), y(i + 43 + 6 * k), x(i + 79 + 6 * k), y(i + 79 + 6 * k))
                    Next
                Next

                For k = 4 To 4
                    For i = 0 To 3
                        g.DrawLine(pen2b, x(k + 43 + 6 * i), y(k + 43 + 6 * i), x(k + 79 + 6 * i), y(k + 79 + 6 * i))
                    Next
                Next

                ' Outline of the top tier for this view. It keeps corners 87 and 123 and drops 93
                ' and 124.
                Dim B11 As New Point(x(88), y(88))
                Dim B21 As New Point(x(94), y(94))
                Dim B31 As New Point(x(130), y(130))
                Dim B41 As New Point(x(129), y(129))
                Dim B51 As New Point(x(123), y(123))
                Dim B61 As New Point(x(87), y(87))
                Dim i8a As Point() = {B11, B21, B31, B41, B51, B61}
                g.FillPolygon(Brushes.White, i8a)

                For i = 0 To 0
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 86), y(j + i * 6 + 86), x(j + 1 + i * 6 + 86), y(j + 1 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For k = 2 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 86), y(k + i * 6 + 86), x(k + 6 + i * 6 + 86), y(k + 6 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 122), y(j + i * 6 + 122), x(j + 1 + i * 6 + 122), y(j + 1 + i * 6 + 122))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 122), y(k + i * 6 + 122), x(k + 6 + i * 6 + 122), y(k + 6 + i * 6 + 122))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 2
                        g.DrawLine(pen2b, x(i + 86 + 6 * k), y(i + 86 + 6 * k), x(i + 122 + 6 * k), y(i + 122 + 6 * k))
                    Next
                Next

                For k = 2 To 2
                    For i = 0 To 1
                        g.DrawLine(pen2b, x(k + 86 + 6 * i), y(k + 86 + 6 * i), x(k + 122 + 6 * i), y(k + 122 + 6 * i))
                    Next
                Next

            ' Same tier-by-tier order as case 1, with the base's row 0 and column 1 (original
            ' x=100) as the visible sides. This is the case chosen at start-up values a1=90, a2=0.
            Case 3 '後ろ側：上

                For i = 0 To 0
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6), y(j + i * 6), x(j + 1 + i * 6), y(j + 1 + i * 6))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6), y(k + i * 6), x(k + 6 + i * 6), y(k + 6 + i * 6))
                    Next
                Next

                For i = 0 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6 + 36), y(j + i * 6 + 36), x(j + 1 + i * 6 + 36), y(j + 1 + i * 6 + 36))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 6
                        g.DrawLine(pen2b, x(k + i * 6 + 36), y(k + i * 6 + 36), x(k + 6 + i * 6 + 36), y(k + 6 + i * 6 + 36))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 6
                        g.DrawLine(pen2b, x(i + 6 * k), y(i + 6 * k), x(i + 36 + 6 * k), y(i + 36 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 5
                        g.DrawLine(pen2b, x(k + 6 * i), y(k + 6 * i), x(k + 36 + 6 * i), y(k + 36 + 6 * i))
                    Next
                Next
                ' This loop runs once and its counter is not read inside, so the white fill is
                ' done exactly one time.
                For k = 6 To 6
                    Dim B1 As New Point(x(44), y(44))
                    Dim B2 As New Point(x(47), y(47))
                    Dim B3 As New Point(x(83), y(83))
                    Dim B4 As New Point(x(101), y(101))
                    Dim B5 As New Point(x(98), y(98))
                    Dim B6 As New Point(x(62), y(62))
                    Dim i7a As Point() = {B1, B2, B3, B4, B5, B6, B1}
                    g.FillPolygon(Brushes.White, i7a)
                Next


                For i = 0 To 0
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 43), y(j + i * 6 + 43), x(j + 1 + i * 6 + 43), y(j + 1 + i * 6 + 43))
                    Next
                Next

                ' Column 2 is the middle tier's outer column on the column-1 side. Index 1 + 43 =
                ' 44 starts it.
                For i = 0 To 2
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 43), y(k + i * 6 + 43), x(k + 6 + i * 6 + 43), y(k + 6 + i * 6 + 43))
                    Next
                Next


                For i = 0 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 79), y(j + i * 6 + 79), x(j + 1 + i * 6 + 79), y(j + 1 + i * 6 + 79))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 79), y(k + i * 6 + 79), x(k + 6 + i * 6 + 79), y(k + 6 + i * 6 + 79))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 4
                        g.DrawLine(pen2b, x(i + 43 + 6 * k), y(i + 43 + 6 * k), x(i + 79 + 6 * k), y(i + 79 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 3
                        g.DrawLine(pen2b, x(k + 43 + 6 * i), y(k + 43 + 6 * i), x(k + 79 + 6 * i), y(k + 79 + 6 * i))
                    Next
                Next

                Dim B11 As New Point(x(87), y(87))
                Dim B21 As New Point(x(88), y(88))
                Dim B31 As New Point(x(124), y(124))
                Dim B41 As New Point(x(130), y(130))
                Dim B51 As New Point(x(129), y(129))
                Dim B61 As New Point(x(93), y(93))
                Dim i8a As Point() = {B11, B21, B31, B41, B51, B61}
                g.FillPolygon(Brushes.White, i8a)

                For i = 0 To 0
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 86), y(j + i * 6 + 86), x(j + 1 + i * 6 + 86), y(j + 1 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 86), y(k + i * 6 + 86), x(k + 6 + i * 6 + 86), y(k + 6 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 122), y(j + i * 6 + 122), x(j + 1 + i * 6 + 122), y(j + 1 + i * 6 + 122))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 122), y(k + i * 6 + 122), x(k + 6 + i * 6 + 122), y(k + 6 + i * 6 + 122))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 2
                        g.DrawLine(pen2b, x(i + 86 + 6 * k), y(i + 86 + 6 * k), x(i + 122 + 6 * k), y(i + 122 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 1
                        g.DrawLine(pen2b, x(k + 86 + 6 * i), y(k + 86 + 6 * i), x(k + 122 + 6 * i), y(k + 122 + 6 * i))
                    Next
                Next

            ' Same tier-by-tier order as case 1, with the base's row 5 and column 1 as the visible
            ' sides.
            Case 4 '左側：上


                For i = 5 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6), y(j + i * 6), x(j + 1 + i * 6), y(j + 1 + i * 6))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6), y(k + i * 6), x(k + 6 + i * 6), y(k + 6 + i * 6))
                    Next
                Next

                For i = 0 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6 + 36), y(j + i * 6 + 36), x(j + 1 + i * 6 + 36), y(j + 1 + i * 6 + 36))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 6
                        g.DrawLine(pen2b, x(k + i * 6 + 36), y(k + i * 6 + 36), x(k + 6 + i * 6 + 36), y(k + 6 + i * 6 + 36))
                    Next
                Next

                For k = 5 To 5
                    For j = 1 To 6
                        g.DrawLine(pen2b, x(j + 6 * k), y(j + 6 * k), x(j + 36 + 6 * k), y(j + 36 + 6 * k))
                    Next
                Next


                For k = 1 To 1
                    For i = 0 To 5
                        g.DrawLine(pen2b, x(k + 6 * i), y(k + 6 * i), x(k + 36 + 6 * i), y(k + 36 + 6 * i))
                    Next
                Next
                ' Middle-tier outline for the row-5/column-1 view, starting and ending at corner
                ' 62 (column 2, row 4 of layer 2).
                Dim B1 As New Point(x(62), y(62))
                Dim B2 As New Point(x(44), y(44))
                Dim B3 As New Point(x(80), y(80))
                Dim B4 As New Point(x(83), y(83))
                Dim B5 As New Point(x(101), y(101))
                Dim B6 As New Point(x(65), y(65))
                Dim i7a As Point() = {B1, B2, B3, B4, B5, B6, B1}
                g.FillPolygon(Brushes.White, i7a)

                For i = 3 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 43), y(j + i * 6 + 43), x(j + 1 + i * 6 + 43), y(j + 1 + i * 6 + 43))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 43), y(k + i * 6 + 43), x(k + 6 + i * 6 + 43), y(k + 6 + i * 6 + 43))
                    Next
                Next


                For i = 0 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 79), y(j + i * 6 + 79), x(j + 1 + i * 6 + 79), y(j + 1 + i * 6 + 79))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 79), y(k + i * 6 + 79), x(k + 6 + i * 6 + 79), y(k + 6 + i * 6 + 79))
                    Next
                Next

                For k = 3 To 3
                    For i = 1 To 4
                        g.DrawLine(pen2b, x(i + 43 + 6 * k), y(i + 43 + 6 * k), x(i + 79 + 6 * k), y(i + 79 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 3
                        g.DrawLine(pen2b, x(k + 43 + 6 * i), y(k + 43 + 6 * i), x(k + 79 + 6 * i), y(k + 79 + 6 * i))
                    Next
                Next

                Dim B11 As New Point(x(93), y(93))
                Dim B21 As New Point(x(87), y(87))
                Dim B31 As New Point(x(123), y(123))
                Dim B41 As New Point(x(124), y(124))
                Dim B51 As New Point(x(130), y(130))
                Dim B61 As New Point(x(94), y(94))
                Dim i8a As Point() = {B11, B21, B31, B41, B51, B61}
                g.FillPolygon(Brushes.White, i8a)

                For i = 1 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 86), y(j + i * 6 + 86), x(j + 1 + i * 6 + 86), y(j + 1 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 86), y(k + i * 6 + 86), x(k + 6 + i * 6 + 86), y(k + 6 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 122), y(j + i * 6 + 122), x(j + 1 + i * 6 + 122), y(j + 1 + i * 6 + 122))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 122), y(k + i * 6 + 122), x(k + 6 + i * 6 + 122), y(k + 6 + i * 6 + 122))
                    Next
                Next

                For k = 1 To 1
                    For i = 1 To 2
                        g.DrawLine(pen2b, x(i + 86 + 6 * k), y(i + 86 + 6 * k), x(i + 122 + 6 * k), y(i + 122 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 1
                        g.DrawLine(pen2b, x(k + 86 + 6 * i), y(k + 86 + 6 * i), x(k + 122 + 6 * i), y(k + 122 + 6 * i))
                    Next
                Next

            ' Reversed order, drawn top tier first, then the middle and the base. Each larger
            ' tier's outline is filled white to hide what lies behind it. The visible sides are
            ' row 5 and column 1, as in case 4.
            Case 5 '前側：上

                ' Both rows 2 and 3 of the top tier on layer 3. This face is drawn in full here
                ' because the layer-3 side comes first in this order.
                For i = 0 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 86), y(j + i * 6 + 86), x(j + 1 + i * 6 + 86), y(j + 1 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 86), y(k + i * 6 + 86), x(k + 6 + i * 6 + 86), y(k + 6 + i * 6 + 86))
                    Next
                Next

                For i = 1 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 122), y(j + i * 6 + 122), x(j + 1 + i * 6 + 122), y(j + 1 + i * 6 + 122))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 122), y(k + i * 6 + 122), x(k + 6 + i * 6 + 122), y(k + 6 + i * 6 + 122))
                    Next
                Next

                For k = 1 To 1
                    For i = 1 To 2
                        g.DrawLine(pen2b, x(i + 86 + 6 * k), y(i + 86 + 6 * k), x(i + 122 + 6 * k), y(i + 122 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 1
                        g.DrawLine(pen2b, x(k + 86 + 6 * i), y(k + 86 + 6 * i), x(k + 122 + 6 * i), y(k + 122 + 6 * i))
                    Next
                Next

                ' Middle-tier outline, filled after the top tier so the middle tier's own edges
                ' are painted over any top-tier lines it hides.
                Dim B1 As New Point(x(47), y(47))
                Dim B2 As New Point(x(44), y(44))
                Dim B3 As New Point(x(80), y(80))
                Dim B4 As New Point(x(98), y(98))
                Dim B5 As New Point(x(101), y(101))
                Dim B6 As New Point(x(65), y(65))
                Dim B7 As New Point(x(47), y(47))
                Dim i7a As Point() = {B1, B2, B3, B4, B5, B6, B7}
                g.FillPolygon(Brushes.White, i7a)
                ' The full 3×3 cell grid of the middle tier on layer 2, drawn after the white
                ' fill.
                For i = 0 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 43), y(j + i * 6 + 43), x(j + 1 + i * 6 + 43), y(j + 1 + i * 6 + 43))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 43), y(k + i * 6 + 43), x(k + 6 + i * 6 + 43), y(k + 6 + i * 6 + 43))
                    Next
                Next


                For i = 3 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 79), y(j + i * 6 + 79), x(j + 1 + i * 6 + 79), y(j + 1 + i * 6 + 79))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 79), y(k + i * 6 + 79), x(k + 6 + i * 6 + 79), y(k + 6 + i * 6 + 79))
                    Next
                Next

                For k = 3 To 3
                    For i = 1 To 4
                        g.DrawLine(pen2b, x(i + 43 + 6 * k), y(i + 43 + 6 * k), x(i + 79 + 6 * k), y(i + 79 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 3
                        g.DrawLine(pen2b, x(k + 43 + 6 * i), y(k + 43 + 6 * i), x(k + 79 + 6 * i), y(k + 79 + 6 * i))
                    Next
                Next

                ' Outline of the base slab. Indices 1, 6 and 36 are layer-1 corners, and 37, 67
                ' and 72 are layer-2 corners, which makes a hexagon for this view.
                Dim B11 As New Point(x(6), y(6))
                Dim B21 As New Point(x(1), y(1))
                Dim B31 As New Point(x(37), y(37))
                Dim B41 As New Point(x(67), y(67))
                Dim B51 As New Point(x(72), y(72))
                Dim B61 As New Point(x(36), y(36))
                Dim i8a As Point() = {B11, B21, B31, B41, B51, B61}
                g.FillPolygon(Brushes.White, i8a)


                ' The full 5×5 cell grid of the base's layer-1 face, drawn last so it sits on top
                ' of everything else.
                For i = 0 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6), y(j + i * 6), x(j + 1 + i * 6), y(j + 1 + i * 6))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 6
                        g.DrawLine(pen2b, x(k + i * 6), y(k + i * 6), x(k + 6 + i * 6), y(k + 6 + i * 6))
                    Next
                Next

                ' Row 5 of the base's layer-2 face. It is the only edge of that face drawn here
                ' besides column 1, below.
                For i = 5 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6 + 36), y(j + i * 6 + 36), x(j + 1 + i * 6 + 36), y(j + 1 + i * 6 + 36))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 36), y(k + i * 6 + 36), x(k + 6 + i * 6 + 36), y(k + 6 + i * 6 + 36))
                    Next
                Next

                ' Thickness edges of the base on its row-5 side, from indices 31–36 down to 67–72.
                For k = 5 To 5
                    For i = 1 To 6
                        g.DrawLine(pen2b, x(i + 6 * k), y(i + 6 * k), x(i + 36 + 6 * k), y(i + 36 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 5
                        g.DrawLine(pen2b, x(k + 6 * i), y(k + 6 * i), x(k + 36 + 6 * i), y(k + 36 + 6 * i))
                    Next
                Next


            ' Reversed order, with row 0 and column 1 as the visible sides, matching case 3. The
            ' top tier's layer-3 square is drawn in full, and on layer 4 only its row-2 and
            ' column-3 edges.
            Case 6 '奥側：上

                For i = 0 To 1
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 86), y(j + i * 6 + 86), x(j + 1 + i * 6 + 86), y(j + 1 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 86), y(k + i * 6 + 86), x(k + 6 + i * 6 + 86), y(k + 6 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 122), y(j + i * 6 + 122), x(j + 1 + i * 6 + 122), y(j + 1 + i * 6 + 122))
                    Next
                Next

                For i = 0 To 0
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 122), y(k + i * 6 + 122), x(k + 6 + i * 6 + 122), y(k + 6 + i * 6 + 122))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 2
                        g.DrawLine(pen2b, x(i + 86 + 6 * k), y(i + 86 + 6 * k), x(i + 122 + 6 * k), y(i + 122 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 1
                        g.DrawLine(pen2b, x(k + 86 + 6 * i), y(k + 86 + 6 * i), x(k + 122 + 6 * i), y(k + 122 + 6 * i))
                    Next
                Next

                Dim B1 As New Point(x(65), y(65))
                Dim B2 As New Point(x(47), y(47))
                Dim B3 As New Point(x(83), y(83))
                Dim B4 As New Point(x(80), y(80))
                Dim B5 As New Point(x(98), y(98))
                Dim B6 As New Point(x(62), y(62))
                Dim B7 As New Point(x(65), y(65))
                Dim i7a As Point() = {B1, B2, B3, B4, B5, B6, B7}
                g.FillPolygon(Brushes.White, i7a)

                For i = 0 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 43), y(j + i * 6 + 43), x(j + 1 + i * 6 + 43), y(j + 1 + i * 6 + 43))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 43), y(k + i * 6 + 43), x(k + 6 + i * 6 + 43), y(k + 6 + i * 6 + 43))
                    Next
                Next


                For i = 0 To 0
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 79), y(j + i * 6 + 79), x(j + 1 + i * 6 + 79), y(j + 1 + i * 6 + 79))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 79), y(k + i * 6 + 79), x(k + 6 + i * 6 + 79), y(k + 6 + i * 6 + 79))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 4
                        g.DrawLine(pen2b, x(i + 43 + 6 * k), y(i + 43 + 6 * k), x(i + 79 + 6 * k), y(i + 79 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 3
                        g.DrawLine(pen2b, x(k + 43 + 6 * i), y(k + 43 + 6 * i), x(k + 79 + 6 * i), y(k + 79 + 6 * i))
                    Next
                Next

                ' Base outline for the row-0/column-1 view. It uses corners 31, 36 and 6 of layer
                ' 1 and 42, 37 and 67 of layer 2.
                Dim B11 As New Point(x(36), y(36))
                Dim B21 As New Point(x(6), y(6))
                Dim B31 As New Point(x(42), y(42))
                Dim B41 As New Point(x(37), y(37))
                Dim B51 As New Point(x(67), y(67))
                Dim B61 As New Point(x(31), y(31))
                Dim i8a As Point() = {B11, B21, B31, B41, B51, B61}
                g.FillPolygon(Brushes.White, i8a)


                ' The full layer-1 grid of the base, drawn after every tier above it has been
                ' covered by the fill.
                For i = 0 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6), y(j + i * 6), x(j + 1 + i * 6), y(j + 1 + i * 6))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 6
                        g.DrawLine(pen2b, x(k + i * 6), y(k + i * 6), x(k + 6 + i * 6), y(k + 6 + i * 6))
                    Next
                Next

                For i = 0 To 0
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6 + 36), y(j + i * 6 + 36), x(j + 1 + i * 6 + 36), y(j + 1 + i * 6 + 36))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 1
                        g.DrawLine(pen2b, x(k + i * 6 + 36), y(k + i * 6 + 36), x(k + 6 + i * 6 + 36), y(k + 6 + i * 6 + 36))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 6
                        g.DrawLine(pen2b, x(i + 6 * k), y(i + 6 * k), x(i + 36 + 6 * k), y(i + 36 + 6 * k))
                    Next
                Next

                For k = 1 To 1
                    For i = 0 To 5
                        g.DrawLine(pen2b, x(k + 6 * i), y(k + 6 * i), x(k + 36 + 6 * i), y(k + 36 + 6 * i))
                    Next
                Next

            ' Reversed order, with row 0 and column 6 as the visible sides, matching case 2. For
            ' each tier only its outer row and column edges are drawn before that tier is covered.
            Case 7 '左側：奥
                For i = 0 To 0
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 86), y(j + i * 6 + 86), x(j + 1 + i * 6 + 86), y(j + 1 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For k = 2 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 86), y(k + i * 6 + 86), x(k + 6 + i * 6 + 86), y(k + 6 + i * 6 + 86))
                    Next
                Next

                For i = 0 To 0
                    For j = 1 To 1
                        g.DrawLine(pen2b, x(j + i * 6 + 122), y(j + i * 6 + 122), x(j + 1 + i * 6 + 122), y(j + 1 + i * 6 + 122))
                    Next
                Next

                For i = 0 To 0
                    For k = 2 To 2
                        g.DrawLine(pen2b, x(k + i * 6 + 122), y(k + i * 6 + 122), x(k + 6 + i * 6 + 122), y(k + 6 + i * 6 + 122))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 2
                        g.DrawLine(pen2b, x(i + 86 + 6 * k), y(i + 86 + 6 * k), x(i + 122 + 6 * k), y(i + 122 + 6 * k))
                    Next
                Next

                For k = 2 To 2
                    For i = 0 To 1
                        g.DrawLine(pen2b, x(k + 86 + 6 * i), y(k + 86 + 6 * i), x(k + 122 + 6 * i), y(k + 122 + 6 * i))
                    Next
                Next

                ' Middle-tier outline for the row-0/column-6 view. It starts and ends at corner
                ' 62.
                Dim B1 As New Point(x(62), y(62))
                Dim B2 As New Point(x(65), y(65))
                Dim B3 As New Point(x(101), y(101))
                Dim B4 As New Point(x(83), y(83))
                Dim B5 As New Point(x(80), y(80))
                Dim B6 As New Point(x(44), y(44))
                Dim B7 As New Point(x(62), y(62))
                Dim i7a As Point() = {B1, B2, B3, B4, B5, B6, B7}
                g.FillPolygon(Brushes.White, i7a)

                ' Rows 1–3 of the middle tier's layer-2 face, with i running 0 to 2.
                For i = 0 To 2
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 43), y(j + i * 6 + 43), x(j + 1 + i * 6 + 43), y(j + 1 + i * 6 + 43))
                    Next
                Next

                For i = 0 To 2
                    For k = 4 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 43), y(k + i * 6 + 43), x(k + 6 + i * 6 + 43), y(k + 6 + i * 6 + 43))
                    Next
                Next


                For i = 0 To 0
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 79), y(j + i * 6 + 79), x(j + 1 + i * 6 + 79), y(j + 1 + i * 6 + 79))
                    Next
                Next

                For i = 0 To 2
                    For k = 4 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 79), y(k + i * 6 + 79), x(k + 6 + i * 6 + 79), y(k + 6 + i * 6 + 79))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 4
                        g.DrawLine(pen2b, x(i + 43 + 6 * k), y(i + 43 + 6 * k), x(i + 79 + 6 * k), y(i + 79 + 6 * k))
                    Next
                Next

                For k = 4 To 4
                    For i = 0 To 3
                        g.DrawLine(pen2b, x(k + 43 + 6 * i), y(k + 43 + 6 * i), x(k + 79 + 6 * i), y(k + 79 + 6 * i))
                    Next
                Next

                ' Base outline for this view, using layer-1 corners 31, 36 and 1 and layer-2
                ' corners 72, 42 and 37.
                Dim B11 As New Point(x(31), y(31))
                Dim B21 As New Point(x(36), y(36))
                Dim B31 As New Point(x(72), y(72))
                Dim B41 As New Point(x(42), y(42))
                Dim B51 As New Point(x(37), y(37))
                Dim B61 As New Point(x(1), y(1))
                Dim i8a As Point() = {B11, B21, B31, B41, B51, B61}
                g.FillPolygon(Brushes.White, i8a)


                For i = 0 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6), y(j + i * 6), x(j + 1 + i * 6), y(j + 1 + i * 6))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 6
                        g.DrawLine(pen2b, x(k + i * 6), y(k + i * 6), x(k + 6 + i * 6), y(k + 6 + i * 6))
                    Next
                Next

                For i = 0 To 0
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6 + 36), y(j + i * 6 + 36), x(j + 1 + i * 6 + 36), y(j + 1 + i * 6 + 36))
                    Next
                Next

                For i = 0 To 4
                    For k = 6 To 6
                        g.DrawLine(pen2b, x(k + i * 6 + 36), y(k + i * 6 + 36), x(k + 6 + i * 6 + 36), y(k + 6 + i * 6 + 36))
                    Next
                Next

                For k = 0 To 0
                    For i = 1 To 6
                        g.DrawLine(pen2b, x(i + 6 * k), y(i + 6 * k), x(i + 36 + 6 * k), y(i + 36 + 6 * k))
                    Next
                Next

                For k = 6 To 6
                    For i = 0 To 5
                        g.DrawLine(pen2b, x(k + 6 * i), y(k + 6 * i), x(k + 36 + 6 * i), y(k + 36 + 6 * i))
                    Next
                Next

            ' Reversed order, with row 5 and column 6 as the visible sides, matching case 1. The
            ' outer loop is named j and the inner one i here, but the indices work out the same: 1
            ' + 1*6 + 86 = 93 to 94 is the top tier's row-3 edge.
            Case 8 '右側：奥
                For j = 1 To 1
                    For i = 1 To 1
                        g.DrawLine(pen2b, x(i + j * 6 + 86), y(i + j * 6 + 86), x(i + 1 + j * 6 + 86), y(i + 1 + j * 6 + 86))
                    Next
                Next

                For j = 0 To 0
                    For i = 2 To 2
                        g.DrawLine(pen2b, x(i + j * 6 + 86), y(i + j * 6 + 86), x(i + 6 + j * 6 + 86), y(i + 6 + j * 6 + 86))
                    Next
                Next

                For j = 1 To 1
                    For i = 1 To 1
                        g.DrawLine(pen2b, x(i + j * 6 + 122), y(i + j * 6 + 122), x(i + 1 + j * 6 + 122), y(i + 1 + j * 6 + 122))
                    Next
                Next

                For j = 0 To 0
                    For i = 2 To 2
                        g.DrawLine(pen2b, x(i + j * 6 + 122), y(i + j * 6 + 122), x(i + 6 + j * 6 + 122), y(i + 6 + j * 6 + 122))
                    Next
                Next

                For k = 1 To 1
                    For i = 1 To 2
                        g.DrawLine(pen2b, x(i + 86 + 6 * k), y(i + 86 + 6 * k), x(i + 122 + 6 * k), y(i + 122 + 6 * k))
                    Next
                Next

                For k = 2 To 2
                    For i = 0 To 1
                        g.DrawLine(pen2b, x(k + 86 + 6 * i), y(k + 86 + 6 * i), x(k + 122 + 6 * i), y(k + 122 + 6 * i))
                    Next
                Next
                ' Middle-tier outline that opens and closes at corner 44, for the row-5/column-6
                ' view.
                Dim B1 As New Point(x(44), y(44))
                Dim B2 As New Point(x(47), y(47))
                Dim B3 As New Point(x(83), y(83))
                Dim B4 As New Point(x(101), y(101))
                Dim B5 As New Point(x(98), y(98))
                Dim B6 As New Point(x(62), y(62))
                Dim B7 As New Point(x(44), y(44))
                Dim i7a As Point() = {B1, B2, B3, B4, B5, B6, B7}
                g.FillPolygon(Brushes.White, i7a)

                For i = 0 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 43), y(j + i * 6 + 43), x(j + 1 + i * 6 + 43), y(j + 1 + i * 6 + 43))
                    Next
                Next

                For i = 0 To 2
                    For k = 1 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 43), y(k + i * 6 + 43), x(k + 6 + i * 6 + 43), y(k + 6 + i * 6 + 43))
                    Next
                Next


                For i = 3 To 3
                    For j = 1 To 3
                        g.DrawLine(pen2b, x(j + i * 6 + 79), y(j + i * 6 + 79), x(j + 1 + i * 6 + 79), y(j + 1 + i * 6 + 79))
                    Next
                Next

                For i = 0 To 2
                    For k = 4 To 4
                        g.DrawLine(pen2b, x(k + i * 6 + 79), y(k + i * 6 + 79), x(k + 6 + i * 6 + 79), y(k + 6 + i * 6 + 79))
                    Next
                Next

                For k = 3 To 3
                    For i = 1 To 4
                        g.DrawLine(pen2b, x(i + 43 + 6 * k), y(i + 43 + 6 * k), x(i + 79 + 6 * k), y(i + 79 + 6 * k))
                    Next
                Next

                For k = 4 To 4
                    For i = 0 To 3
                        g.DrawLine(pen2b, x(k + 43 + 6 * i), y(k + 43 + 6 * i), x(k + 79 + 6 * i), y(k + 79 + 6 * i))
                    Next
                Next
                ' Base outline using layer-1 corners 1, 6 and 31 and layer-2 corners 42, 72 and
                ' 67. It is filled just before the base grid is drawn last.
                Dim B11 As New Point(x(1), y(1))
                Dim B21 As New Point(x(6), y(6))
                Dim B31 As New Point(x(42), y(42))
                Dim B41 As New Point(x(72), y(72))
                Dim B51 As New Point(x(67), y(67))
                Dim B61 As New Point(x(31), y(31))
                Dim i8a As Point() = {B11, B21, B31, B41, B51, B61}
                g.FillPolygon(Brushes.White, i8a)

                For i = 0 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6), y(j + i * 6), x(j + 1 + i * 6), y(j + 1 + i * 6))
                    Next
                Next

                For i = 0 To 4
                    For k = 1 To 6
                        g.DrawLine(pen2b, x(k + i * 6), y(k + i * 6), x(k + 6 + i * 6), y(k + 6 + i * 6))
                    Next
                Next

                For i = 5 To 5
                    For j = 1 To 5
                        g.DrawLine(pen2b, x(j + i * 6 + 36), y(j + i * 6 + 36), x(j + 1 + i * 6 + 36), y(j + 1 + i * 6 + 36))
                    Next
                Next

                For i = 0 To 4
                    For k = 6 To 6
                        g.DrawLine(pen2b, x(k + i * 6 + 36), y(k + i * 6 + 36), x(k + 6 + i * 6 + 36), y(k + 6 + i * 6 + 36))
                    Next
                Next

                For k = 5 To 5
                    For i = 1 To 6
                        g.DrawLine(pen2b, x(i + 6 * k), y(i + 6 * k), x(i + 36 + 6 * k), y(i + 36 + 6 * k))
                    Next
                Next

                For k = 6 To 6
                    For i = 0 To 5
                        g.DrawLine(pen2b, x(k + 6 * i), y(k + 6 * i), x(k + 36 + 6 * i), y(k + 36 + 6 * i))
                    Next
                Next

        End Select
        ' Hands the freshly painted bitmap to the picture box so the new frame becomes visible.
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Turns the point (xx,yy,zz) by an degrees about the line through (xx0,yy0) parallel to Z, and
    ''' returns x, y and z in elements 1–3. Each value is rounded with CInt, which rounds ties to
    ''' even.
    ''' </summary>
    Function zturn(ByVal xx0 As Integer, _
               ByVal yy0 As Integer, _
               ByVal zz0 As Integer, _
               ByVal xx As Integer, _
               ByVal yy As Integer, _
               ByVal zz As Integer, _
               ByVal an As Integer _
               ) As Integer()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '         機能:  z軸の周りにangle度回転
        '        引数:  X, Y, Z - 移動されるべき物体のグリッドポイント
        '                    angle - 回転角(度単位)
        'グローバル変数: XX0 - X方向へのシフト量
        '                    YY0 - Y方向へのシフト量
        '                    ZZ0 - Z方向へのシフト量

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        '移動後の座標
        Dim x1, y1, z1 As Integer
        ' Element 0 is left unset. Callers read only elements 1, 2 and 3.
        Dim xhensu(3) As Integer

        ' Standard 2-D rotation of the offset from the centre. For an=90 and point (100,500): x1 =
        ' 300 + (-200)*0 - 200*1 = 100, and y1 = 300 + (-200)*1 + 200*0 = 100.
        x1 = CInt(xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) - (yy - yy0) * Math.Sin(an * Math.PI / 180))
        y1 = CInt(yy0 + (xx - xx0) * Math.Sin(an * Math.PI / 180) + (yy - yy0) * Math.Cos(an * Math.PI / 180))
        ' A turn about Z never changes z, so zz0 is not needed.
        z1 = zz

        xhensu(1) = x1
        xhensu(2) = y1
        xhensu(3) = z1

        Return xhensu

    End Function


    ''' <summary>
    ''' Turns the point by an degrees about the line through (yy0,zz0) parallel to X. It returns x,
    ''' y and z in elements 1–3, and x is not affected.
    ''' </summary>
    Function xturn(ByVal xx0 As Integer, _
               ByVal yy0 As Integer, _
               ByVal zz0 As Integer, _
               ByVal xx As Integer, _
               ByVal yy As Integer, _
               ByVal zz As Integer, _
               ByVal an As Integer _
               ) As Integer()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '         機能:  x軸の周りにangle度回転
        '        引数:  X, Y, Z - 移動されるべき物体のグリッドポイント
        '                    angle - 回転角(度単位)
        'グローバル変数: XX0 - X方向へのシフト量
        '                    YY0 - Y方向へのシフト量
        '                    ZZ0 - Z方向へのシフト量

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        '移動後の座標
        Dim x1, y1, z1 As Integer
        Dim yhensu(3) As Integer


        ' With dy = yy - yy0 and dz = zz - zz0, the new y is y0 + dy·cos - dz·sin. For an=90,
        ' dy=200 and dz=120, that gives y1 = 300 - 120 = 180 and z1 = 300 + 200 = 500.
        y1 = CInt(yy0 + (yy - yy0) * Math.Cos(an * Math.PI / 180) - (zz - zz0) * Math.Sin(an * Math.PI / 180))
        z1 = CInt(zz0 + (yy - yy0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180))
        ' A turn about X never changes x, so xx0 is not read.
        x1 = xx

        yhensu(1) = x1
        yhensu(2) = y1
        yhensu(3) = z1

        Return yhensu


    End Function

    ''' <summary>
    ''' Turns the point by an degrees about the line through (xx0,zz0) parallel to Y. It returns x,
    ''' y and z in elements 1–3.
    ''' </summary>
    Function yturn(ByVal xx0 As Integer, _
               ByVal yy0 As Integer, _
               ByVal zz0 As Integer, _
               ByVal xx As Integer, _
               ByVal yy As Integer, _
               ByVal zz As Integer, _
               ByVal an As Integer _
               ) As Integer()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '         機能:  y軸の周りにangle度回転
        '        引数:  X, Y, Z - 移動されるべき物体のグリッドポイント
        '                    angle - 回転角(度単位)
        'グローバル変数: XX0 - X方向へのシフト量
        '                    YY0 - Y方向へのシフト量
        '                    ZZ0 - Z方向へのシフト量

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        '移動後の座標
        Dim x1, y1, z1 As Integer
        Dim zhensu(3) As Integer

        ' The sign of sin is placed opposite to the other two functions, which gives the usual
        ' right-handed turn about Y. With an=0 the formulas return x and z exactly.
        x1 = CInt(xx0 + (xx - xx0) * Math.Cos(an * Math.PI / 180) + (zz - zz0) * Math.Sin(an * Math.PI / 180))
        z1 = CInt(zz0 - (xx - xx0) * Math.Sin(an * Math.PI / 180) + (zz - zz0) * Math.Cos(an * Math.PI / 180))
        ' A turn about Y never changes y, so yy0 is not read.
        y1 = yy

        zhensu(1) = x1
        zhensu(2) = y1
        zhensu(3) = z1

        Return zhensu

    End Function

    ''' <summary>
    ''' Checks both text boxes before changing any angle, so a bad entry in either box leaves a1, a2
    ''' and the picture as they were.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim kakudo As Integer
        ' kakudo is used only for validation and is reused for the second box. Any text that is
        ' not a whole number stops the handler with a message.
        If Integer.TryParse(TextBox1.Text, kakudo) = False Then
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，-180以上,180以下の整数値")
            Exit Sub       ' 数値に変換できないときは処理を中止
        Else
            ' kakudo にはTextBox1.Textを数値に変換したものが格納されている。
            If kakudo < -180 Or kakudo > 180 Then
                ' Values outside -180..180 are rejected. The case table in zukei4 covers
                ' -190..190, so accepted values always reach a drawing case.
                MessageBox.Show("入力値は-180以上,180以下")
                Exit Sub
            End If
        End If


        ' The same parse and range check applied to the X-axis box.
        If Integer.TryParse(TextBox2.Text, kakudo) = False Then
            MessageBox.Show("入力値の形式が違います。" & vbLf & "入力は，-180以上,180以下の整数値")
            Exit Sub       ' 数値に変換できないときは処理を中止
        Else
            ' kakudo にはTextBox2.Textを数値に変換したものが格納されている。
            If kakudo < -180 Or kakudo > 180 Then
                MessageBox.Show("入力値は-180以上,180以下")
                Exit Sub
            End If
        End If


        ' The text is converted again by implicit conversion. The checks above guarantee that it
        ' parses to the same in-range integer.
        a1 = TextBox1.Text
        a2 = TextBox2.Text
        ' Both angles are set before the redraw, so zukei4 sees them as a pair.
        zukei4()
    End Sub



    ''' <summary>
    ''' Every scroll step redraws at once. The new Z-axis angle is stored, shown, and drawn.
    ''' </summary>
    Private Sub VScrollBar1_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar1.ValueChanged

        a1 = VScrollBar1.Value
        ' Implicit integer-to-text conversion for the label.
        Label1.Text = a1
        zukei4()
    End Sub

    ''' <summary>
    ''' Same as the first scroll bar, but it sets the X-axis angle a2.
    ''' </summary>
    Private Sub VScrollBar2_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar2.ValueChanged
        a2 = VScrollBar2.Value
        Label2.Text = a2
        zukei4()
    End Sub

    ''' <summary>
    ''' Sets the start angles only and does not draw, so the picture stays empty until a button
    ''' click or scroll change calls zukei4.
    ''' </summary>
    Private Sub Form36_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a1 = 90
        a2 = 0
        a3 = 0
    End Sub

    ''' <summary>
    ''' Asks before copying the current picture to the clipboard.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick

        Dim ret As DialogResult = MessageBox.Show(
            "クリックボードにコピーしますか？",
            "",
            MessageBoxButtons.YesNo,
            MessageBoxIcon.Asterisk)
        If ret = DialogResult.Yes Then

            With PictureBox1
                If Not (.Image Is Nothing) Then
                    ' The True argument keeps the image on the clipboard after the application
                    ' exits. The Nothing check skips the copy when no picture has been drawn yet.
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With

            MessageBox.Show("クリックボードにコピーしました。")

        End If

    End Sub

    ''' <summary>
    ''' Filters keystrokes in both angle boxes, letting through digits, backspace and the minus
    ''' sign.
    ''' </summary>
    Private Sub TextBox_KeyPress( _
    ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs _
    ) Handles TextBox1.KeyPress, TextBox2.KeyPress
        ' The minus sign is accepted at any position, so text like 1-2 can still be typed.
        ' Button5_Click's TryParse rejects it.
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso _
        e.KeyChar <> ControlChars.Back AndAlso _
        e.KeyChar <> "-"c Then
            e.Handled = True
        End If
    End Sub

End Class
