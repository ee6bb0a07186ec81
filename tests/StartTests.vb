Public Class StartTests
    <Fact>
    Sub MainWindowOpensEachPracticeWindow()
        Dim main As New Form1()
        main.Show()
        Dim opened As Form() = {Forms.Form31, Forms.Form41, Forms.Form51, Forms.Form61}
        Dim buttons As Button() = {main.Button1, main.Button2, main.Button3, main.Button4}
        For i As Integer = 0 To 3
            buttons(i).PerformClick()
            Assert.True(opened(i).Visible)
            opened(i).Close()
        Next
        main.Close()
    End Sub
End Class
