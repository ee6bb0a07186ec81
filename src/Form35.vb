Public Class Form35
    Dim img As New Bitmap(600, 600)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim img2 As New Bitmap(600, 600)
    Dim g2 As Graphics = Graphics.FromImage(img2)
    Dim img3 As New Bitmap(180, 320)
    Dim g3 As Graphics = Graphics.FromImage(img3)
    Dim fnts As New Font("ＭＳ 明朝", 16)
    Dim fnt As New Font("ＭＳ 明朝", 24)
    Dim fntc As New System.Drawing.Font("Times New Roman", 26)
    Dim fntcc As New System.Drawing.Font("Times New Roman", 26, System.Drawing.FontStyle.Italic)
    Dim fnt1 As New Font("ＭＳ Ｐゴシック", 20)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)
    Dim fnte As New System.Drawing.Font("Times New Roman", 32, System.Drawing.FontStyle.Italic)
    Dim pen1b As Pen = New Pen(Color.Black, 1)
    Dim pen2b As Pen = New Pen(Color.Black, 2)
    Dim pen3b As Pen = New Pen(Color.Black, 3)
    Dim pen4b As Pen = New Pen(Color.Black, 4)
    Dim hpen As Pen = New Pen(Color.Black, 1)
    Dim npen As Pen = New Pen(Color.Black, 1)
    Dim pen1r As Pen = New Pen(Color.Red, 1)
    Dim hyoji As Boolean
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        hyoji = True
        zukei2()
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Rebuilds the whole figure from scratch on every call: it builds 16 points in 3-D around the
    ''' pivot (300,300,300) from the sizes p1..p4, rotates them by the three scroll-bar angles,
    ''' clears img and draws the edges, then adds dimension arcs through senho when hyoji is set.
    ''' </summary>
    Sub zukei2()
        Dim bm(3), bm0(3), bm1(3) As Integer
        ' aM, aM0 and aM1 hold the x, y and z of each point; index 0 is the fixed pivot passed to
        ' every rotation and is itself never rotated.
        Dim aM(16), aM0(16), aM1(16) As Integer

        hpen.DashPattern = {5, 5, 5, 5}

        ' The three scroll values are rotation angles in degrees, about the z, x and y axes
        ' respectively.
        Dim b1 As Integer = VScrollBar1.Value
        Dim b2 As Integer = VScrollBar2.Value
        Dim b3 As Integer = VScrollBar3.Value

        aM(0) = 300 : aM0(0) = 300 : aM1(0) = 300
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim w As Integer

        Dim p1 As Integer = Form31.pr1
        Dim p2 As Integer = Form31.pr2
        Dim p3 As Integer = Form31.pr3
        Dim p4 As Integer = Form31.pr4

        ' Label values are the unrotated edge length divided by 10, rounded by CInt; with p2 = 100
        ' the edge 1–3 spans 2*100 = 200 pixels and is labelled 20.
        x = CInt(p2 / 5)
        y = CInt(p1 / 5)
        z = CInt(p3 / 10)
        w = CInt(p4 / 5)

        ' Corners 1–4 form a 2*p1 by 2*p2 rectangle centred on the pivot, placed at z = 300 - p4.
        aM(1) = 300 - p1 : aM0(1) = 300 + p2 : aM1(1) = 300 - p4
        aM(2) = 300 + p1 : aM0(2) = aM0(1) : aM1(2) = 300 - p4
        aM(3) = aM(1) : aM0(3) = 300 - p2 : aM1(3) = 300 - p4
        aM(4) = aM(2) : aM0(4) = aM0(3) : aM1(4) = 300 - p4

        ' Points 5–12 sit at z = 300 + p4 and push each corner outward by p3 along y (5, 6, 9, 10)
        ' or x (7, 8, 11, 12); with p1 = 50, p2 = 100, p3 = 30, point 5 is (250,430) and point 7
        ' is (220,400).
        aM(5) = aM(1) : aM0(5) = aM0(1) + p3 : aM1(5) = p4 + 300
        aM(6) = aM(2) : aM0(6) = aM0(2) + p3 : aM1(6) = p4 + 300
        aM(7) = aM(1) - p3 : aM0(7) = aM0(1) : aM1(7) = p4 + 300
        aM(8) = aM(2) + p3 : aM0(8) = aM0(2) : aM1(8) = p4 + 300
        aM(9) = aM(3) : aM0(9) = aM0(3) - p3 : aM1(9) = p4 + 300
        aM(10) = aM(4) : aM0(10) = aM0(4) - p3 : aM1(10) = p4 + 300
        aM(11) = aM(3) - p3 : aM0(11) = aM0(3) : aM1(11) = p4 + 300
        aM(12) = aM(4) + p3 : aM0(12) = aM0(4) : aM1(12) = p4 + 300

        ' Points 13–16 repeat the x and y of corners 1–4 at z = 300 + p4, so the edges 1–13
        ' through 4–16 have length 2*p4 before rotation.
        aM(13) = aM(1) : aM0(13) = aM0(1) : aM1(13) = 300 + p4
        aM(14) = aM(2) : aM0(14) = aM0(2) : aM1(14) = 300 + p4
        aM(15) = aM(3) : aM0(15) = aM0(3) : aM1(15) = 300 + p4
        aM(16) = aM(4) : aM0(16) = aM0(4) : aM1(16) = 300 + p4


        ' Rotations run z, then x, then y, each pass feeding the next; reordering the loops
        ' changes the picture, and each pass rounds coordinates to whole pixels, so rounding error
        ' builds up across the three passes.
        For i = 1 To 16
            bm = zturn(aM(0), aM0(0), aM1(0), aM(i), aM0(i), aM1(i), b1)
            aM(i) = bm(1) : aM0(i) = bm(2) : aM1(i) = bm(3)
        Next
        For i = 1 To 16
            bm0 = xturn(aM(0), aM0(0), aM1(0), aM(i), aM0(i), aM1(i), b2)
            aM(i) = bm0(1) : aM0(i) = bm0(2) : aM1(i) = bm0(3)
        Next
        For i = 1 To 16
            bm1 = yturn(aM(0), aM0(0), aM1(0), aM(i), aM0(i), aM1(i), b3)
            aM(i) = bm1(1) : aM0(i) = bm1(2) : aM1(i) = bm1(3)
        Next


        ' The same bitmap is reused on every redraw, so it is blanked first to remove the previous
        ' pose.
        g.FillRectangle(Brushes.White, 0, 0, 600, 600)

        ' Only x and y are drawn and z is dropped, giving a parallel projection onto the screen
        ' plane.
        g.DrawLine(pen2b, aM(1), aM0(1), aM(2), aM0(2))
        g.DrawLine(pen2b, aM(1), aM0(1), aM(3), aM0(3))
        g.DrawLine(pen2b, aM(2), aM0(2), aM(4), aM0(4))
        g.DrawLine(pen2b, aM(4), aM0(4), aM(3), aM0(3))
        g.DrawLine(pen2b, aM(1), aM0(1), aM(7), aM0(7))
        g.DrawLine(pen2b, aM(1), aM0(1), aM(5), aM0(5))
        g.DrawLine(pen2b, aM(7), aM0(7), aM(5), aM0(5))
        g.DrawLine(pen2b, aM(2), aM0(2), aM(6), aM0(6))
        g.DrawLine(pen2b, aM(2), aM0(2), aM(8), aM0(8))
        g.DrawLine(pen2b, aM(6), aM0(6), aM(8), aM0(8))
        g.DrawLine(pen2b, aM(3), aM0(3), aM(9), aM0(9))
        g.DrawLine(pen2b, aM(3), aM0(3), aM(11), aM0(11))
        g.DrawLine(pen2b, aM(9), aM0(9), aM(11), aM0(11))
        g.DrawLine(pen2b, aM(4), aM0(4), aM(10), aM0(10))
        g.DrawLine(pen2b, aM(4), aM0(4), aM(12), aM0(12))
        g.DrawLine(pen2b, aM(10), aM0(10), aM(12), aM0(12))
        g.DrawLine(pen2b, aM(5), aM0(5), aM(6), aM0(6))
        g.DrawLine(pen2b, aM(9), aM0(9), aM(10), aM0(10))
        g.DrawLine(pen2b, aM(7), aM0(7), aM(11), aM0(11))
        g.DrawLine(pen2b, aM(8), aM0(8), aM(12), aM0(12))

        g.DrawLine(pen1b, aM(7), aM0(7), aM(8), aM0(8))
        g.DrawLine(pen1b, aM(6), aM0(6), aM(10), aM0(10))
        g.DrawLine(pen1b, aM(5), aM0(5), aM(9), aM0(9))
        g.DrawLine(pen1b, aM(11), aM0(11), aM(12), aM0(12))

        g.DrawLine(pen1b, aM(1), aM0(1), aM(13), aM0(13))
        g.DrawLine(pen1b, aM(2), aM0(2), aM(14), aM0(14))
        g.DrawLine(pen1b, aM(3), aM0(3), aM(15), aM0(15))
        g.DrawLine(pen1b, aM(4), aM0(4), aM(16), aM0(16))

        ' Each label is the unrotated length of the edge it marks divided by 10; edge 6–10 spans
        ' 2*(p2+p3), so with p2 = 100 and p3 = 30 it shows 20 + 2*6 = 32.
        If hyoji = True Then
            senho(aM(1), aM0(1), aM(3), aM0(3), 1, x.ToString, 1)
            senho(aM(3), aM0(3), aM(4), aM0(4), 1, y.ToString, 1)
            senho(aM(1), aM0(1), aM(13), aM0(13), 1, w.ToString, 1)

            senho(aM(11), aM0(11), aM(15), aM0(15), 2, z.ToString, 1)
            senho(aM(9), aM0(9), aM(15), aM0(15), 1, z.ToString, 1)

            senho(aM(6), aM0(6), aM(10), aM0(10), 2, (x + (2 * z)).ToString, 1)
            senho(aM(7), aM0(7), aM(8), aM0(8), 2, (y + (2 * z)).ToString, 1)

        End If

        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws a dashed curved dimension arc from A(ax,ay) to B(bx,by) with the text sh placed beside
    ''' its middle; syurui picks which side of AB the arc bulges toward (1 or 2), and sen picks the
    ''' text style.
    ''' </summary>
    Sub senho(ByVal ax As Integer, ByVal ay As Integer, ByVal bx As Integer, ByVal by As Integer, ByVal syurui As Integer, ByVal sh As String, ByVal sen As Integer)
        npen.DashPattern = {4, 4, 4, 4}

        Dim x0, y0, x1, y1, rad, rad2, mx, my, mx1, my1 As Integer
        Dim p0 As Integer
        Dim p1 As Integer
        ' rad is the angle of AB in degrees, rounded to a whole number because it is declared
        ' Integer.
        rad = Math.Atan2(by - ay, bx - ax) * 180 / Math.PI


        mx = (ax / 2) + (bx / 2)
        my = (ay / 2) + (by / 2)

        Select Case syurui
            Case 1
                ' The offset (cos(90-rad), -sin(90-rad)) equals (sin rad, -cos rad), which is
                ' perpendicular to AB; for A(0,0), B(100,0) rad is 0, so the quarter point (25,0)
                ' moves to (25,-25), upward on screen.
                x0 = ((bx + (3 * ax)) / 4) + (25 * Math.Cos(((90 - rad) / 180) * Math.PI))
                y0 = ((by + (3 * ay)) / 4) - (25 * Math.Sin(((90 - rad) / 180) * Math.PI))
                x1 = ((ax + (3 * bx)) / 4) + (25 * Math.Cos(((90 - rad) / 180) * Math.PI))
                y1 = ((ay + (3 * by)) / 4) - (25 * Math.Sin(((90 - rad) / 180) * Math.PI))
                ' The middle control point is pushed out 32 pixels rather than 25, so the arc
                ' peaks at its centre.
                rad2 = 32
                mx1 = (mx + (rad2 * Math.Cos(((90 - rad) / 180) * Math.PI)))
                my1 = (my - (rad2 * Math.Sin(((90 - rad) / 180) * Math.PI)))
                If sen = 0 Then
                    p0 = -15
                    p1 = -30
                Else
                    ' Text is shifted left 15 pixels per character of sh so that longer labels
                    ' stay clear of the arc.
                    p0 = -5 - (sh.Length * 15)
                    p1 = -20
                End If
            Case 2
                ' Case 2 uses the same offsets with the signs flipped, placing the arc on the
                ' other side of AB.
                x0 = (((bx + (3 * ax)) / 4) - (25 * Math.Cos(((90 - rad) / 180) * Math.PI)))
                y0 = ((by + (3 * ay)) / 4) + (25 * Math.Sin(((90 - rad) / 180) * Math.PI))
                x1 = ((ax + (3 * bx)) / 4) - (25 * Math.Cos(((90 - rad) / 180) * Math.PI))
                y1 = ((ay + (3 * by)) / 4) + (25 * Math.Sin(((90 - rad) / 180) * Math.PI))
                rad2 = 32
                mx1 = mx - (rad2 * Math.Cos(((90 - rad) / 180) * Math.PI))
                my1 = my + (rad2 * Math.Sin(((90 - rad) / 180) * Math.PI))
                If sen = 0 Then
                    p0 = -15
                    p1 = -30
                Else
                    p0 = 5 - (sh.Length * 15)
                    p1 = -20
                End If
        End Select
        Dim p1a, p2a, p3a, p4a, p5a As New Point
        p1a = New Point(ax, ay) : p2a = New Point(x0, y0) : p3a = New Point(x1, y1) : p4a = New Point(bx, by) : p5a = New Point(mx1, my1)
        ' Point order A, quarter, middle, three-quarter, B makes the curve start and end exactly
        ' on the edge's endpoints.
        Dim cpa() As Point = {p1a, p2a, p5a, p3a, p4a}

        ' Tension 0.5 gives a smoother bend through the five points than straight segments would.
        g.DrawCurve(npen, cpa, 0.5)

        If sen = 0 Then
            g.DrawString(sh, fnte, Brushes.Black, mx1 + p0, my1 + p1)
        Else
            g.DrawString(sh & "cm", fnt1, Brushes.Black, mx1 + p0, my1 + p1)
        End If
    End Sub
    ''' <summary>
    ''' Rotates (xx,yy) by an degrees about (xx0,yy0) in the x–y plane and leaves z unchanged; it
    ''' returns slots 1..3 as x, y, z, leaves slot 0 unused, and each value is rounded to Integer on
    ''' assignment.
    ''' </summary>
    Function zturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim x1, x2, x3 As Integer
        Dim am(3) As Integer
        x1 = (xx0 + ((xx - xx0) * Math.Cos(an * Math.PI / 180))) - ((yy - yy0) * Math.Sin(an * Math.PI / 180))
        x2 = (yy0 + ((xx - xx0) * Math.Sin(an * Math.PI / 180))) + ((yy - yy0) * Math.Cos(an * Math.PI / 180))
        x3 = zz
        am(1) = x1
        am(2) = x2
        am(3) = x3
        Return am
    End Function
    ''' <summary>
    ''' Rotates (yy,zz) about (yy0,zz0) by an degrees and leaves x unchanged; x1 here holds the new
    ''' z, so the result is still ordered x, y, z in slots 1..3.
    ''' </summary>
    Function xturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim x1, x2, x3 As Integer
        Dim am0(3) As Integer
        x2 = yy0 + ((yy - yy0) * Math.Cos(an * Math.PI / 180)) - ((zz - zz0) * Math.Sin(an * Math.PI / 180))
        x1 = zz0 + ((yy - yy0) * Math.Sin(an * Math.PI / 180)) + ((zz - zz0) * Math.Cos(an * Math.PI / 180))
        x3 = xx
        am0(1) = x3
        am0(2) = x2
        am0(3) = x1
        Return am0
    End Function
    ''' <summary>
    ''' Rotates (xx,zz) about (xx0,zz0) by an degrees and leaves y unchanged; the sine signs are
    ''' reversed compared with xturn, and the result is again ordered x, y, z in slots 1..3.
    ''' </summary>
    Function yturn(ByVal xx0 As Integer, ByVal yy0 As Integer, ByVal zz0 As Integer, ByVal xx As Integer, ByVal yy As Integer, ByVal zz As Integer, ByVal an As Integer) As Integer()
        Dim x1, x2, x3 As Integer
        Dim am1(3) As Integer
        x2 = xx0 + ((xx - xx0) * Math.Cos(an * Math.PI / 180)) + ((zz - zz0) * Math.Sin(an * Math.PI / 180))
        x1 = zz0 - ((xx - xx0) * Math.Sin(an * Math.PI / 180)) + ((zz - zz0) * Math.Cos(an * Math.PI / 180))
        x3 = yy
        am1(1) = x2
        am1(2) = x3
        am1(3) = x1
        Return am1
    End Function

    ''' <summary>
    ''' Each scroll change redraws immediately using the current hyoji setting, so dimension labels
    ''' stay on or off as last chosen by the buttons.
    ''' </summary>
    Private Sub VScrollBar1_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar1.ValueChanged
        zukei2()
        Label1.Text = VScrollBar1.Value
    End Sub
    Private Sub VScrollBar2_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar2.ValueChanged
        zukei2()
        Label2.Text = VScrollBar2.Value
    End Sub
    Private Sub VScrollBar3_ValueChanged(sender As Object, e As EventArgs) Handles VScrollBar3.ValueChanged
        zukei2()
        Label3.Text = VScrollBar3.Value
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        hyoji = False
        zukei2()
    End Sub

    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        ' Asks a yes/no question; only on Yes is the shown image placed on the clipboard, with the
        ' True argument keeping the data there after the application exits.
        Dim result As DialogResult = MessageBox.Show("クリックボードにコピーしますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If result = DialogResult.Yes Then
            With PictureBox1
                If Not .Image Is Nothing Then
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With
            MessageBox.Show("クリックボードにコピーしました。")
        End If
    End Sub
End Class
