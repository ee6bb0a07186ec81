''' <summary>
''' 表面積と体積 (Form31) and the windows it opens.
''' </summary>
Public Class Form31Tests
    <Fact>
    Sub EachProblemIsDrawnAndItsAnswersShown()
        Dim f = Forms.Form31
        f.Show()
        For n As Integer = 1 To 6
            Press(f, "Button" & n)
            Assert.Equal(n, f.monnum)
            Assert.True(HasDrawing(Picture(f)))
            ' 図表示 is offered for the cut cuboid (5) and the stacked cubes (6) only.
            Assert.Equal(n = 5, f.Button10.Visible)
            Assert.Equal(n = 6, f.Button11.Visible)
            Press(f, "Button7")
            Assert.True(HasDrawing(Picture(f, "PictureBox3")))
        Next
        f.Close()
    End Sub

    ''' <summary>
    ''' Every answer must come from lengths that the problem can draw: the frustum problems use
    ''' radius R, height H and slant L of a right triangle, and the cubes have an edge of 1 to 20.
    ''' </summary>
    <Fact>
    Sub AnswersFollowFromTheDrawnLengths()
        Dim f = Forms.Form31
        Dim triangles As New List(Of Integer())
        For rate As Integer = 1 To 5
            triangles.Add({3 * rate, 4 * rate, 5 * rate})
            triangles.Add({4 * rate, 3 * rate, 5 * rate})
        Next
        triangles.Add({20, 21, 29})
        triangles.Add({21, 20, 29})
        For i As Integer = 1 To 100
            f.mon3()
            f.mon4()
            f.mon6()
            Assert.Contains(triangles, Function(t) f.monkota(5) = 5 * t(0) * t(0) + 3 * t(0) * t(2) AndAlso f.monkota(6) * 3 = 7 * t(0) * t(0) * t(1))
            Assert.Contains(triangles, Function(t) f.monkota(7) = 4 * t(0) * t(0) + 4 * t(0) * t(2) AndAlso f.monkota(8) = 2 * t(0) * t(0) * t(1))
            Dim hen As Integer = Math.Round(Math.Sqrt(f.monkota(11) / 86))
            Assert.InRange(hen, 1, 20)
            Assert.Equal(86 * hen * hen, f.monkota(11))
            Assert.Equal(35 * hen * hen * hen, f.monkota(12))
        Next
        f.Close()
    End Sub

    ''' <summary>
    ''' The cut cuboid's volume is kept whole over 1, or over 3 when 3 does not divide it.
    ''' </summary>
    <Fact>
    Sub CutCuboidVolumeIsAWholeNumberOrThirds()
        Dim f = Forms.Form31
        For i As Integer = 1 To 100
            f.mon5()
            Dim x5 As Integer = f.pr2 / 5, y5 As Integer = f.pr1 / 5, x3 As Integer = f.pr3 / 10, z5 As Integer = f.pr4 / 5
            Dim thrice As Integer = 3 * (x5 * y5 * z5 + x3 * z5 * (x5 + y5)) + 2 * x3 * x3 * z5
            If thrice Mod 3 = 0 Then
                Assert.Equal({thrice \ 3, 1}, {f.monkota(9), f.monkota(10)})
            Else
                Assert.Equal({thrice, 3}, {f.monkota(9), f.monkota(10)})
            End If
        Next
        f.Close()
    End Sub

    <Fact>
    Sub CutCuboidViewTurnsAndShowsItsLengths()
        Dim f = Forms.Form31
        f.Show()
        Press(f, "Button5")
        Press(f, "Button10")
        Dim v = Forms.Form35
        Assert.True(v.Visible)
        Dim before = Picture(v)
        v.VScrollBar2.Value = 30
        Dim turned = Picture(v)
        Assert.False(Same(before, turned))
        Press(v, "Button1")
        Dim withLengths = Picture(v)
        Assert.False(Same(turned, withLengths))
        Press(v, "Button2")
        Assert.True(Same(turned, Picture(v)))
        f.Close()
        Assert.False(v.Visible)
    End Sub

    <Fact>
    Sub StackedCubesViewTurnsByBarsAndByTypedAngles()
        Dim f = Forms.Form31
        f.Show()
        Press(f, "Button6")
        Press(f, "Button11")
        Dim v = Forms.Form36
        Assert.True(v.Visible)
        Dim before = Picture(v)
        v.VScrollBar2.Value = 30
        Dim turned = Picture(v)
        Assert.False(Same(before, turned))
        v.TextBox1.Text = "45"
        v.TextBox2.Text = "-60"
        Press(v, "Button5")
        Assert.False(Same(turned, Picture(v)))
        ' An angle outside -180 to 180 is refused with a message, and the picture stays.
        Dim typed = Picture(v)
        v.TextBox1.Text = "200"
        Dim told = Answer(Sub() Press(v, "Button5"), DialogResult.OK)
        Assert.Contains("入力値は-180以上,180以下", told.Single())
        Assert.True(Same(typed, Picture(v)))
        f.Close()
        Assert.False(v.Visible)
    End Sub

    <Fact>
    Sub SheetOfSixWithItsAnswers()
        Dim f = Forms.Form31
        f.Show()
        Press(f, "Button8")
        Dim sheet = Forms.Form32
        Assert.True(sheet.Visible)
        Assert.Equal(New Size(1300, 1935), sheet.PictureBox1.Image.Size)
        ' One figure in each of the six cells of the sheet.
        Dim canvas As New Bitmap(sheet.PictureBox1.Image)
        For Each cell In {New Point(150, 100), New Point(800, 100), New Point(150, 745), New Point(800, 745), New Point(150, 1390), New Point(800, 1390)}
            Assert.True(HasDrawing(canvas.Clone(New Rectangle(cell, New Size(480, 480)), canvas.PixelFormat)))
        Next
        ' Each problem wrote its own answers, so all six stay.
        For Each slot In {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}
            Assert.NotEqual(0, f.monkota(slot))
        Next
        Assert.True(Forms.Form33.Visible)
        Assert.True(HasDrawing(Picture(Forms.Form33)))
        f.Close()
        Assert.False(sheet.Visible)
        Assert.False(Forms.Form33.Visible)
    End Sub

    ''' <summary>
    ''' After the print, the closed window and its sheet are collected without harm: on Mono this
    ''' crashed the program about every second time when the sheet itself was printed.
    ''' </summary>
    <Fact>
    Sub SheetPrintsOnOnePage()
        For i As Integer = 1 To 5
            Dim f = Forms.Form31
            f.Show()
            Press(f, "Button8")
            Dim before = Pdfs().Length
            Answer(Sub() Press(Forms.Form32, "Button1"), DialogResult.OK)
            Assert.True(NewPdf(before))
            f.Close()
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Next
    End Sub

    <Fact>
    Sub AnswerSheetPrintsItself()
        Dim f = Forms.Form31
        f.Show()
        Press(f, "Button8")
        Dim answers = Forms.Form33
        Dim before = Pdfs().Length
        ' The sheet is painted on the screen, as it is by the time a user presses 印刷.
        Pump(500)
        Answer(Sub() Press(answers, "Button1"), DialogResult.OK)
        Assert.True(NewPdf(before))
        ' The capture is taken on white, so only the text and the notes' own colours are printed.
        Assert.True(Covered(PrintedPage()) < 0.4)
        ' The button and the colour are put back after the capture.
        Assert.True(answers.Button1.Visible)
        Assert.Equal(SystemColors.Control, answers.BackColor)
        f.Close()
    End Sub

    <Fact>
    Sub CancelledPrintPrintsNothing()
        Dim f = Forms.Form31
        f.Show()
        Press(f, "Button8")
        Dim before = Pdfs().Length
        Answer(Sub() Press(Forms.Form32, "Button1"), DialogResult.Cancel)
        Answer(Sub() Press(Forms.Form33, "Button1"), DialogResult.Cancel)
        Assert.False(NewPdf(before, 5))
        Assert.True(Forms.Form33.Button1.Visible)
        f.Close()
    End Sub
End Class
