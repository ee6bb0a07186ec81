''' <summary>
''' 回転体1 (Form41) and 回転体2 (Form51): the two windows share their buttons, bars and boxes.
''' </summary>
Public Class RevolutionTests
    Shared Function Both() As Form()
        Return {Forms.Form41, Forms.Form51}
    End Function

    <Fact>
    Sub EachProblemIsDrawnAndItsAnswersShown()
        For Each f As Object In Both()
            f.Show()
            For n As Integer = 1 To 6
                Press(f, "Button" & n)
                Assert.Equal(n, f.monnum)
                Assert.True(HasDrawing(Picture(f)))
                Press(f, "Button7")
                Assert.True(HasDrawing(Picture(f, "PictureBox3")))
            Next
            f.Close()
        Next
    End Sub

    <Fact>
    Sub SolidIsTurnedByTheBarsAndLengthsRedrawn()
        For Each f As Object In Both()
            f.Show()
            For n As Integer = 1 To 6
                Press(f, "Button" & n)
                Dim figure = Picture(f)
                Press(f, "Button11")
                Dim solid = Picture(f)
                Assert.False(Same(figure, solid))
                For Each bar In {2, 3}
                    Ctl(Of VScrollBar)(f, "VScrollBar" & bar).Value = 20 + 2 * n + bar
                    Assert.Equal((20 + 2 * n + bar).ToString(), Ctl(Of TextBox)(f, "TextBox" & bar).Text)
                    Dim turned = Picture(f)
                    Assert.False(Same(solid, turned), f.Name & " problem " & n & " bar " & bar)
                    solid = turned
                Next
                Press(f, "Button12")
                Assert.False(Same(solid, Picture(f)))
            Next
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' 回転過程 sweeps the figure step by step, 100 ms a step, and ends on the solid that 図表示
    ''' draws. The view is tilted so that a part of the sweep covers less than the whole solid.
    ''' </summary>
    <Fact>
    Sub RotationIsAnimatedAndEndsOnTheWholeSolid()
        For Each f As Object In Both()
            f.Show()
            For n As Integer = 1 To 6
                Press(f, "Button" & n)
                Ctl(Of VScrollBar)(f, "VScrollBar2").Value = -50
                Dim sw = Diagnostics.Stopwatch.StartNew()
                Press(f, "Button10")
                Assert.InRange(sw.ElapsedMilliseconds, 6000, 60000)
                Dim swept = Covered(Picture(f))
                Press(f, "Button11")
                Assert.InRange(swept, Covered(Picture(f)) - 0.02, Covered(Picture(f)) + 0.02)
            Next
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Bar 4 sets how far 回転過程 sweeps, and after it bar 1 moves where the sweep starts.
    ''' </summary>
    <Fact>
    Sub PartSweepIsSetByBar4AndTurnedByBar1()
        For Each f As Object In Both()
            f.Show()
            Press(f, "Button1")
            Ctl(Of VScrollBar)(f, "VScrollBar2").Value = -50
            Ctl(Of VScrollBar)(f, "VScrollBar4").Value = 90
            Assert.Equal("90", Ctl(Of TextBox)(f, "TextBox4").Text)
            Dim sw = Diagnostics.Stopwatch.StartNew()
            Press(f, "Button10")
            Assert.InRange(sw.ElapsedMilliseconds, 1500, 6000)
            Dim part = Picture(f)
            Ctl(Of VScrollBar)(f, "VScrollBar1").Value = 90
            Assert.Equal("90", Ctl(Of TextBox)(f, "TextBox1").Text)
            Assert.False(Same(part, Picture(f)))
            Press(f, "Button11")
            Assert.True(Covered(part) < Covered(Picture(f)) - 0.05)
            f.Close()
        Next
    End Sub

    <Fact>
    Sub AngleAndSweepBoxesRefuseBadInput()
        For Each f As Object In Both()
            f.Show()
            Dim box1 = Ctl(Of TextBox)(f, "TextBox1")
            Assert.Contains("入力値の形式が違います。", Answer(Sub() box1.Text = "x", DialogResult.OK).Single())
            Assert.Contains("入力値は-180以上,180以下", Answer(Sub() box1.Text = "201", DialogResult.OK).Single())
            Assert.Empty(Answer(Sub() box1.Text = "-200"))
            ' A sweep outside 0 to 355 is refused and the last good one is kept.
            Dim box4 = Ctl(Of TextBox)(f, "TextBox4")
            box4.Text = "90"
            Assert.Contains("入力値は0以上,355以下", Answer(Sub() box4.Text = "356", DialogResult.OK).Single())
            Assert.Equal(90, f.ap)
            ' Boxes left empty do not stop the bars from redrawing: an empty angle counts as 0, and
            ' the sweep box is set back to the sweep in use.
            Press(f, "Button1")
            Answer(Sub() box4.Text = "", DialogResult.OK)
            Ctl(Of VScrollBar)(f, "VScrollBar1").Value = 10
            Assert.Equal("90", box4.Text)
            Answer(Sub() box1.Text = "", DialogResult.OK)
            Dim before = Picture(f)
            Ctl(Of VScrollBar)(f, "VScrollBar2").Value = 10
            Assert.False(Same(before, Picture(f)))
            f.Close()
        Next
    End Sub

    <Fact>
    Sub SheetsOfSixWithTheirAnswersPrint()
        Dim pairs = {(Forms.Form41, DirectCast(Forms.Form42, Form32), DirectCast(Forms.Form43, Form)),
                     (Forms.Form51, DirectCast(Forms.Form52, Form32), DirectCast(Forms.Form53, Form))}
        For Each p In pairs
            Dim f As Form = p.Item1
            f.Show()
            Press(f, "Button8")
            Assert.True(p.Item2.Visible)
            Assert.Equal(New Size(1300, 1935), Picture(p.Item2).Size)
            Assert.True(p.Item3.Visible)
            Assert.True(HasDrawing(Picture(p.Item3)))
            Dim before = Pdfs().Length
            Pump(500)
            Answer(Sub() Press(p.Item3, "Button1"), DialogResult.OK)
            Assert.True(NewPdf(before))
            Assert.True(Covered(PrintedPage()) < 0.4)
            f.Close()
            Assert.False(p.Item2.Visible)
            Assert.False(p.Item3.Visible)
        Next
    End Sub

    ''' <summary>
    ''' Form41's answer sheet writes a volume over 3 as a fraction, and a whole one as it is.
    ''' </summary>
    <Fact>
    Sub AnswerSheetWritesVolumesInThirdsAsFractions()
        Dim f = Forms.Form41
        Dim sheets As New List(Of Bitmap)
        For Each denominator In {1, 3}
            f.monkota(13) = 1000
            f.monkota(14) = denominator
            Forms.Form43.Show()
            sheets.Add(Picture(Forms.Form43))
            Forms.Form43.Close()
        Next
        Dim rows1To5 As New Rectangle(0, 0, 495, 210)
        Assert.True(Same(sheets(0).Clone(rows1To5, sheets(0).PixelFormat), sheets(1).Clone(rows1To5, sheets(1).PixelFormat)))
        Assert.False(Same(sheets(0), sheets(1)))
        f.Close()
    End Sub

    Shared Sub RightTriangle(leg1 As Integer, leg2 As Integer, slant As Integer)
        Assert.Equal(slant * slant, leg1 * leg1 + leg2 * leg2)
    End Sub

    ''' <summary>
    ''' The cones' radius, height and slant are labelled as whole numbers, and they must be the
    ''' sides of one right triangle for the figure and its answers to agree.
    ''' </summary>
    <Fact>
    Sub ConeLengthsAreRightTriangles()
        Dim a = Forms.Form41, b = Forms.Form51
        For i As Integer = 1 To 200
            a.mon2()
            RightTriangle(a.xxp, a.xxhp, a.xyp)
            a.mon3()
            RightTriangle(a.xxp, a.xxhp, a.xyp)
            a.mon6()
            RightTriangle(a.xxp, a.xxhp, a.yyp)
            RightTriangle(a.xxp, a.xxh2p, a.xyp)
            Assert.Equal(a.xxp * (a.yyp + a.xyp), a.monkota(12))
            b.mon1()
            RightTriangle(b.xxp, b.xxhp, b.xyp)
            b.mon3()
            RightTriangle(b.xxp, b.xxhp, b.xyp)
            RightTriangle(b.xx2p, b.xxh2p, b.yyp)
            Assert.Equal(b.yyp * b.xx2p + b.xyp * b.xxp + b.xxp * b.xxp - b.xx2p * b.xx2p, b.monkota(7))
            b.mon4()
            RightTriangle(b.xxp, b.xxhp, b.xyp)
            b.mon5()
            RightTriangle(b.xxp, b.xxhp, b.xyp)
        Next
        a.Close()
        b.Close()
    End Sub

    ''' <summary>
    ''' A volume with a third is kept whole over 1 when 3 divides it, and over 3 otherwise.
    ''' </summary>
    <Fact>
    Sub VolumesInThirdsAreWholeOrOverThree()
        Dim a = Forms.Form41, b = Forms.Form51
        Dim overThree As Boolean, whole As Boolean
        For i As Integer = 1 To 200
            a.mon6()
            Dim thrice As Integer = a.xxp * a.xxp * (a.xxhp + a.xxh2p)
            Assert.Equal(If(thrice Mod 3 = 0, {thrice \ 3, 1}, {thrice, 3}), {a.monkota(13), a.monkota(14)})
            b.mon6()
            thrice = 2 * b.xxp ^ 3 + 2 * b.xx2p ^ 3
            Assert.Equal(If(thrice Mod 3 = 0, {thrice \ 3, 1}, {thrice, 3}), {b.monkota(16), b.monkota(17)})
            overThree = overThree OrElse b.monkota(17) = 3
            whole = whole OrElse b.monkota(17) = 1
        Next
        Assert.True(overThree AndAlso whole)
        a.Close()
        b.Close()
    End Sub
End Class
