''' <summary>
''' 直方体の切断 (Form61).
''' </summary>
Public Class Form61Tests
    <Fact>
    Sub CuboidAndItsCutsAreDrawnResizedAndTurned()
        Dim f = Forms.Form61
        f.Show()
        ' Seen straight on, the cuboid and its cuts all look alike, so the view is turned first.
        f.VScrollBar1.Value = 30
        f.VScrollBar2.Value = 30
        Dim pictures As New List(Of Bitmap)
        For Each b In {"Button1", "Button2", "Button4", "Button5"}
            Press(f, b)
            Dim shown = Picture(f)
            Assert.True(HasDrawing(shown))
            Assert.DoesNotContain(pictures, Function(p) Same(p, shown))
            pictures.Add(shown)
            Dim last = shown
            For Each bar In {("VScrollBar4", "TextBox4"), ("VScrollBar8", "TextBox8"), ("VScrollBar7", "TextBox7"),
                             ("VScrollBar1", "TextBox1"), ("VScrollBar2", "TextBox2"), ("VScrollBar3", "TextBox3")}
                Dim scroll = Ctl(Of VScrollBar)(f, bar.Item1)
                scroll.Value += 30
                Assert.Equal(scroll.Value.ToString(), Ctl(Of TextBox)(f, bar.Item2).Text)
                Dim turned = Picture(f)
                Assert.False(Same(last, turned), b & " " & bar.Item1)
                last = turned
                scroll.Value -= 30
            Next
        Next
        f.Close()
    End Sub

    ''' <summary>
    ''' A box left empty or holding only a minus sign counts as 0 when a bar redraws the figure.
    ''' </summary>
    <Fact>
    Sub EmptyOrMinusBoxCountsAsZero()
        Dim f = Forms.Form61
        f.Show()
        Press(f, "Button1")
        f.TextBox1.Text = "0"
        f.VScrollBar2.Value = 30
        Dim zero = Picture(f)
        For Each typed In {"", "-"}
            f.TextBox1.Text = typed
            f.VScrollBar2.Value = 0
            f.VScrollBar2.Value = 30
            Assert.True(Same(zero, Picture(f)))
        Next
        f.Close()
    End Sub
End Class
