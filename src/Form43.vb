''' <summary>
''' Answer sheet for Form41's six solids of revolution, all in units of π. The answers are copied
''' from Form41.monkota once, at load.
''' </summary>
Public Class Form43
    Private img As New Bitmap(495, 260)
    Private g As Graphics = Graphics.FromImage(img)
    Private img3 As New Bitmap(720, 450)
    Private g3 As Graphics = Graphics.FromImage(img3)
    Private fnt As New Font("ＭＳ 明朝", 24)
    Private fntt As New Font("ＭＳ Ｐゴシック", 12)
    Private pen2b As New Pen(Color.Black, 2)
    Private monkota(15) As Integer
    ''' <summary>
    ''' Form41's slots for problems (1) to (6): surface area, volume, and the volume's denominator
    ''' where the volume can be a fraction (0 where it is always whole).
    ''' </summary>
    Private ReadOnly hyomen() As Integer = {1, 3, 5, 7, 10, 12}
    Private ReadOnly taiseki() As Integer = {2, 4, 6, 8, 11, 13}
    Private ReadOnly bunbo() As Integer = {0, 0, 0, 9, 0, 14}

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' As in Form53, the capture is taken without the button and on white.
        Button1.Hide()
        BackColor = Color.White
        Refresh()
        Form53.PrintForm(Me)
        BackColor = SystemColors.Control
        Button1.Show()
    End Sub

    Private Sub Form43_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For i As Integer = 1 To 15
            monkota(i) = Form41.monkota(i)
        Next
        g3.FillRectangle(Brushes.White, 0, 0, img3.Width, img3.Height)
        For n As Integer = 0 To 5
            Dim y As Integer = 20 + 70 * n
            g3.DrawString("(" & (n + 1) & ")  表面積", fnt, Brushes.Black, 0, y)
            g3.DrawString("cm", fnt, Brushes.Black, 350, y)
            g3.DrawString("2", fntt, Brushes.Black, 387, y + 5)
            g3.DrawString("体積", fnt, Brushes.Black, 420, y)
            g3.DrawString("cm", fnt, Brushes.Black, 650, y)
            g3.DrawString("3", fntt, Brushes.Black, 687, y + 5)
            g3.DrawString(monkota(hyomen(n)).ToString & "π", fnt, Brushes.Black, 220, y)
            If bunbo(n) = 0 OrElse monkota(bunbo(n)) = 1 Then
                g3.DrawString(monkota(taiseki(n)).ToString & "π", fnt, Brushes.Black, 520, y)
            Else
                pbun(520, y, monkota(taiseki(n)), monkota(bunbo(n)))
            End If
        Next
        g.DrawImage(img3, 0, 0, 450, 270)
        PictureBox1.Image = img
    End Sub

    ''' <summary>
    ''' Draws ue over si with a bar and π after it, as Form41's Button7 does: each digit counts as 18
    ''' px, and the shorter number is centred on the longer one.
    ''' </summary>
    Sub pbun(ByVal xx As Integer, ByVal yy As Integer, ByVal ue As Integer, ByVal si As Integer)
        Dim u As String = ue.ToString
        Dim s As String = si.ToString
        Dim ml As Integer = Math.Max(u.Length, s.Length) * 18
        g3.DrawLine(pen2b, xx + 2, yy + 17, xx + ml + 9, yy + 17)
        g3.DrawString(u, fnt, Brushes.Black, xx + 3 + (ml - u.Length * 18) \ 2, yy - 17)
        g3.DrawString(s, fnt, Brushes.Black, xx + 3 + (ml - s.Length * 18) \ 2, yy + 17)
        g3.DrawString("π", fnt, Brushes.Black, xx + ml + 5, yy - 3)
    End Sub
End Class
