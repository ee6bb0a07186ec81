''' <summary>
''' Helpers that act on the program's windows as a user does: the default form instances that the
''' program itself uses, button clicks, and answering the modal boxes that the program opens.
''' </summary>
Module Ui
    Function Forms() As 面積体積.My.MyProject.MyForms
        Return 面積体積.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Runs act, and answers the modal boxes that it opens, in turn, with the button whose
    ''' DialogResult or text is the next of presses. Returns the texts of the boxes answered.
    ''' </summary>
    Function Answer(act As Action, ParamArray presses As DialogResult()) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick,
            Sub()
                If seen.Count = presses.Length Then Return
                Dim press As DialogResult = presses(seen.Count)
                For Each f As Form In Application.OpenForms
                    If Not f.Modal Then Continue For
                    For Each b As Button In AllButtons(f)
                        If b.DialogResult = press OrElse b.Text.Replace("&", "") = press.ToString() Then
                            seen.Add(String.Join(" ", AllTexts(f)))
                            b.PerformClick()
                            Return
                        End If
                    Next
                Next
            End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    Iterator Function AllButtons(c As Control) As IEnumerable(Of Button)
        For Each child As Control In c.Controls
            If TypeOf child Is Button Then Yield DirectCast(child, Button)
            For Each b In AllButtons(child)
                Yield b
            Next
        Next
    End Function

    Iterator Function AllTexts(c As Control) As IEnumerable(Of String)
        Yield c.Text
        ' Mono's message box paints its message instead of holding it in a label.
        Dim message = c.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If message IsNot Nothing Then Yield message.GetValue(c)
        For Each child As Control In c.Controls
            For Each s In AllTexts(child)
                Yield s
            Next
        Next
    End Function

    ''' <summary>
    ''' The control of that name on the window, as its designer named it.
    ''' </summary>
    Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    Sub Press(f As Form, name As String)
        Ctl(Of Button)(f, name).PerformClick()
    End Sub

    Function Picture(f As Form, Optional name As String = "PictureBox1") As Bitmap
        Return New Bitmap(Ctl(Of PictureBox)(f, name).Image)
    End Function

    ''' <summary>
    ''' A mouse click on the control, raised as the control raises it for a real click.
    ''' </summary>
    Sub ClickOn(c As Control)
        Dim onClick = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onClick.Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
    End Sub

    Function Same(a As Bitmap, b As Bitmap) As Boolean
        If a.Size <> b.Size Then Return False
        For y As Integer = 0 To a.Height - 1 Step 3
            For x As Integer = 0 To a.Width - 1 Step 3
                If a.GetPixel(x, y) <> b.GetPixel(x, y) Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' The share of the picture that is drawn on, from every third pixel each way.
    ''' </summary>
    Function Covered(a As Bitmap) As Double
        Dim drawn As Integer, all As Integer
        For y As Integer = 0 To a.Height - 1 Step 3
            For x As Integer = 0 To a.Width - 1 Step 3
                all += 1
                If a.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then drawn += 1
            Next
        Next
        Return drawn / all
    End Function

    ''' <summary>
    ''' The PDF files that the printer stand-in has written.
    ''' </summary>
    Function Pdfs() As String()
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        If Not IO.Directory.Exists(folder) Then Return {}
        Return IO.Directory.GetFiles(folder, "*.pdf")
    End Function

    ''' <summary>
    ''' Waits up to seconds for the printer stand-in to write more PDF files than before.
    ''' </summary>
    Function NewPdf(before As Integer, Optional seconds As Integer = 30) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do While sw.Elapsed.TotalSeconds < seconds
            If Pdfs().Length > before Then Return True
            Threading.Thread.Sleep(250)
        Loop
        Return False
    End Function

    ''' <summary>
    ''' The first page of the newest PDF that the printer stand-in wrote, at 50 dpi. Waits up to 30
    ''' seconds for the file to be whole.
    ''' </summary>
    Function PrintedPage() As Bitmap
        Dim pdf = Pdfs().OrderBy(Function(p) IO.File.GetLastWriteTime(p)).Last()
        Dim png = IO.Path.GetTempFileName()
        For i As Integer = 1 To 120
            Using run = Diagnostics.Process.Start("pdftoppm", "-r 50 -png -singlefile """ & pdf & """ """ & png & """")
                run.WaitForExit()
                If run.ExitCode = 0 Then Exit For
            End Using
            Threading.Thread.Sleep(250)
        Next
        Using page As New Bitmap(png & ".png")
            Return New Bitmap(page)
        End Using
    End Function

    ''' <summary>
    ''' Lets the windows handle what is queued for them.
    ''' </summary>
    Sub Pump(Optional ms As Integer = 50)
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
        Loop While sw.ElapsedMilliseconds < ms
    End Sub

    ''' <summary>
    ''' True when some pixel of the picture is not white.
    ''' </summary>
    Function HasDrawing(img As Image) As Boolean
        Dim bmp As Bitmap = img
        For y As Integer = 0 To bmp.Height - 1 Step 2
            For x As Integer = 0 To bmp.Width - 1 Step 2
                If bmp.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function
End Module
