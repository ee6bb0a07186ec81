''' <summary>
''' Shows the six-problem sheet that Form31's 6題印刷 puts in PictureBox1, and prints it on one
''' page. Form42 and Form52 are the same window for Form41 and Form51.
''' </summary>
Public Class Form32
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim pd As New Printing.PrintDocument()
        AddHandler pd.PrintPage, AddressOf PrintDocument1_PrintPage

        Dim ppd As New PrintDialog()
        ppd.Document = pd
        If ppd.ShowDialog() = DialogResult.OK Then
            pd.Print()
        End If
    End Sub

    ''' <summary>
    ''' Scales the sheet by one factor into the page's margin bounds, so it keeps its proportions.
    ''' A copy is printed and disposed here: on Mono the print job keeps a link to the bitmap it
    ''' draws, and the practice window's canvas, left to the finalizer with its Graphics, then
    ''' crashed the program once that window was closed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)
        Dim m As Rectangle = e.MarginBounds
        Using sheet As New Bitmap(PictureBox1.Image)
            Dim rate As Single = Math.Min(m.Width / sheet.Width, m.Height / sheet.Height)
            e.Graphics.DrawImage(sheet, m.X, m.Y, sheet.Width * rate, sheet.Height * rate)
        End Using
    End Sub
End Class
