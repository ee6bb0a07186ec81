''' <summary>
''' Checks that the application's startup makes Form1 its main form, and that Form1's four buttons
''' show Form31, Form41, Form51 and Form61 in that order.
''' </summary>
Public Class StartTests
    <Fact>
    Sub MainWindowOpensEachPracticeWindow()
        ' The application starts with Form1 as its main form.
        Dim app As New 面積体積.My.MyApplication()
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' OnCreateMainForm and MainForm are not public, so reflection reaches them.
        GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim main As Form1 = GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", flags).GetValue(app)
        Assert.Same(Forms.Form1, main)

        main.Show()
        Dim opened As Form() = {Forms.Form31, Forms.Form41, Forms.Form51, Forms.Form61}
        ' Each window is closed before the next button is pressed.
        For i As Integer = 0 To 3
            Press(main, "Button" & (i + 1))
            Assert.True(opened(i).Visible)
            opened(i).Close()
        Next
        main.Close()
    End Sub
End Class
