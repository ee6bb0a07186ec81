''' <summary>
''' What every practice window offers: the word list and the clipboard copy of its figure.
''' </summary>
Public Class CommonTests
    Shared Function Practice() As (Window As Form, Words As String)()
        Return {(Forms.Form31, "Button9"), (Forms.Form41, "Button9"), (Forms.Form51, "Button9"), (Forms.Form61, "Button3")}
    End Function

    <Fact>
    Sub WordListOpensAndClosesWithItsWindow()
        For Each p In Practice()
            p.Window.Show()
            Press(p.Window, p.Words)
            Assert.True(Forms.Form2.Visible)
            p.Window.Close()
            Assert.False(Forms.Form2.Visible)
        Next
        ' Pressed again after that, it opens again.
        Dim f = Forms.Form61
        f.Show()
        Press(f, "Button3")
        Assert.True(Forms.Form2.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub ClickOnTheFigureCopiesItAfterYes()
        For Each p In Practice()
            Dim f = p.Window
            f.Show()
            Press(f, "Button1")
            Clipboard.SetText("before")
            Dim asked = Answer(Sub() ClickOn(Ctl(Of PictureBox)(f, "PictureBox1")), DialogResult.No)
            Assert.Contains("クリックボードにコピーしますか？", asked.Single())
            Assert.Equal("before", Clipboard.GetText())
            asked = Answer(Sub() ClickOn(Ctl(Of PictureBox)(f, "PictureBox1")), DialogResult.Yes, DialogResult.OK)
            Assert.Contains("クリックボードにコピーしました。", asked(1))
            ' Mono does not read an image back from the X clipboard, but the copy has replaced the
            ' text that was there.
            Assert.False(Clipboard.ContainsText())
            f.Close()
        Next
    End Sub
End Class
