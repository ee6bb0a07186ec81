' Builds an answer sheet for six problems, each with a surface area and a volume in multiples of
' π, from values copied out of Form51.monkota when the form loads. The rows are drawn into the
' off-screen bitmap img3, which is then scaled into img for PictureBox1. Volumes whose denominator
' is not 1 are drawn as stacked fractions by pbun. Button1 prints the form: CaptureControl copies
' the client area with BitBlt, and PrintForm sends that copy to a print dialog. Clicking the
' picture offers to copy its image to the clipboard.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Public Class Form53
    ''' <summary>
    ''' Holds the capture only while PrintForm runs; PrintPage reads it and PrintForm disposes it
    ''' afterwards.
    ''' </summary>
    Private memoryImage As Bitmap
    ''' <summary>
    ''' The displayed bitmap; img3 is drawn into it scaled to 450x270 at the origin.
    ''' </summary>
    Private img As Bitmap = New Bitmap(495, 260)
    Private g As Graphics = Graphics.FromImage(img)
    Private img3 As Bitmap = New Bitmap(720, 450)
    Private g3 As Graphics = Graphics.FromImage(img3)
    Private fnt As New Font("ＭＳ 明朝", 24)
    Private fntt As New Font("ＭＳ Ｐゴシック", 12)
    Private pen2b As New Pen(Color.Black, 2)
    ''' <summary>
    ''' Only slots 1 to 17 are used. Problems 1–4 and 6 each take three slots: surface area, volume
    ''' numerator, volume denominator. Problem 5 takes two (13 and 14), so problem 6 starts at 15.
    ''' </summary>
    Private monkota(17) As Integer
    '印刷
    Public Sub PrintForm(frm As Form)
        ' The capture is taken before the dialog opens, so it shows the form in the state
        ' Button1_Click set up.
        Me.memoryImage = Me.CaptureControl(frm)

        Dim pd As New PrintDocument()
        AddHandler pd.PrintPage, AddressOf PrintDocument1_PrintPage

        Dim pdlg As New PrintDialog()

        pdlg.Document = pd

        If pdlg.ShowDialog() = DialogResult.OK Then
            pd.Print()
        End If

        ' Print raises PrintPage before it returns, so the image has been used by now. It is
        ' disposed whether or not the user confirmed the dialog.
        Me.memoryImage.Dispose()
    End Sub

    ''' <summary>
    ''' Raster operation that copies source pixels unchanged to the destination.
    ''' </summary>
    Const SRCCOPY As Integer = &HCC0020
    <DllImport("gdi32.dll", EntryPoint:="BitBlt")> Private Shared Function BitBlt(hdcDest As IntPtr,
                                                                       nXDest As Integer, nYDest As Integer, nWidth As Integer, nHeight As Integer,
                                                                       hdcSrc As IntPtr,
                                                                       nXSrc As Integer, nYSrc As Integer,
                                                                       dwRop As Integer) As Boolean
    End Function

    Public Function CaptureControl(ctrl As Control) As Bitmap
        Dim cg As Graphics = ctrl.CreateGraphics()
        ' Sized to the client area only, so the title bar and borders are not captured.
        Dim ctrlImg As New Bitmap(ctrl.ClientRectangle.Width, ctrl.ClientRectangle.Height, cg)
        Dim mg As Graphics = Graphics.FromImage(ctrlImg)

        ' Both device contexts are released before their Graphics objects are disposed.
        Dim dcSrc As IntPtr = cg.GetHdc()
        Dim dcDest As IntPtr = mg.GetHdc()

        BitBlt(dcDest, 0, 0, ctrlImg.Width, ctrlImg.Height, dcSrc, 0, 0, SRCCOPY)
        cg.ReleaseHdc(dcSrc)
        mg.ReleaseHdc(dcDest)

        mg.Dispose()
        cg.Dispose()

        Return ctrlImg
    End Function

    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' HasMorePages stays False, so the capture prints as a single page offset 75 units from
        ' the page corner.
        e.Graphics.DrawImage(Me.memoryImage, 75, 75)
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The button and background are changed only for the capture, and repainted before it, then
        ' restored.
        Button1.Hide()
        Me.BackColor = Color.White
        ' Refresh repaints at once, so the capture no longer shows the button and has the white
        ' background.
        Me.Refresh()
        PrintForm(Me) '印刷
        Me.BackColor = SystemColors.Control
        Button1.Show()
    End Sub

    Private Sub Form53_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Slot 0 is skipped to keep the same 1-based numbering as Form51.
        For i As Integer = 1 To 17
            monkota(i) = Form51.monkota(i)
        Next
        Dim y As Integer
        ' A new Bitmap starts transparent, so it is filled white before the text goes on.
        g3.FillRectangle(Brushes.White, 0, 0, img3.Width, img3.Height)

        y = 20
        ' Each row shares this layout: label at x 0, area value at 220, volume value at 520, and
        ' "cm" with a smaller 2 or 3 exponent beside each.
        g3.DrawString("(1)  表面積", fnt, Brushes.Black, 0, y) : g3.DrawString("cm", fnt, Brushes.Black, 350, y) : g3.DrawString("2", fntt, Brushes.Black, 387, y + 5) : g3.DrawString("体積", fnt, Brushes.Black, 420, y) : g3.DrawString("cm", fnt, Brushes.Black, 650, y) : g3.DrawString("3", fntt, Brushes.Black, 687, y + 5)
        g3.DrawString(monkota(1).ToString & "π", fnt, Brushes.Black, 220, y)
        ' A denominator of 1 means the volume is a whole number, shown as plain text with π.
        If monkota(3) = 1 Then
            g3.DrawString(monkota(2).ToString & "π", fnt, Brushes.Black, 520, y)
        Else
            pbun(520, y, monkota(2), monkota(3), True)
        End If

        y = 90
        g3.DrawString("(2)  表面積", fnt, Brushes.Black, 0, y) : g3.DrawString("cm", fnt, Brushes.Black, 350, y) : g3.DrawString("2", fntt, Brushes.Black, 387, y + 5) : g3.DrawString("体積", fnt, Brushes.Black, 420, y) : g3.DrawString("cm", fnt, Brushes.Black, 650, y) : g3.DrawString("3", fntt, Brushes.Black, 687, y + 5)
        g3.DrawString(monkota(4).ToString & "π", fnt, Brushes.Black, 220, y)
        If monkota(6) = 1 Then
            g3.DrawString(monkota(5).ToString & "π", fnt, Brushes.Black, 520, y)
        Else
            pbun(520, y, monkota(5), monkota(6), True)
        End If

        y = 160
        g3.DrawString("(3)  表面積", fnt, Brushes.Black, 0, y) : g3.DrawString("cm", fnt, Brushes.Black, 350, y) : g3.DrawString("2", fntt, Brushes.Black, 387, y + 5) : g3.DrawString("体積", fnt, Brushes.Black, 420, y) : g3.DrawString("cm", fnt, Brushes.Black, 650, y) : g3.DrawString("3", fntt, Brushes.Black, 687, y + 5)
        g3.DrawString(monkota(7).ToString & "π", fnt, Brushes.Black, 220, y)
        If monkota(9) = 1 Then
            g3.DrawString(monkota(8).ToString & "π", fnt, Brushes.Black, 520, y)
        Else
            pbun(520, y, monkota(8), monkota(9), True)
        End If

        y = 230
        g3.DrawString("(4)  表面積", fnt, Brushes.Black, 0, y) : g3.DrawString("cm", fnt, Brushes.Black, 350, y) : g3.DrawString("2", fntt, Brushes.Black, 387, y + 5) : g3.DrawString("体積", fnt, Brushes.Black, 420, y) : g3.DrawString("cm", fnt, Brushes.Black, 650, y) : g3.DrawString("3", fntt, Brushes.Black, 687, y + 5)
        g3.DrawString(monkota(10).ToString & "π", fnt, Brushes.Black, 220, y)
        If monkota(12) = 1 Then
            g3.DrawString(monkota(11).ToString & "π", fnt, Brushes.Black, 520, y)
        Else
            pbun(520, y, monkota(11), monkota(12), True)
        End If

        y = 300
        g3.DrawString("(5)  表面積", fnt, Brushes.Black, 0, y) : g3.DrawString("cm", fnt, Brushes.Black, 350, y) : g3.DrawString("2", fntt, Brushes.Black, 387, y + 5) : g3.DrawString("体積", fnt, Brushes.Black, 420, y) : g3.DrawString("cm", fnt, Brushes.Black, 650, y) : g3.DrawString("3", fntt, Brushes.Black, 687, y + 5)
        g3.DrawString(monkota(13).ToString & "π", fnt, Brushes.Black, 220, y)
        ' Problem 5's volume is always drawn as a whole number; it has no denominator slot.
        g3.DrawString(monkota(14).ToString & "π", fnt, Brushes.Black, 520, y)

        y = 370
        g3.DrawString("(6)  表面積", fnt, Brushes.Black, 0, y) : g3.DrawString("cm", fnt, Brushes.Black, 350, y) : g3.DrawString("2", fntt, Brushes.Black, 387, y + 5) : g3.DrawString("体積", fnt, Brushes.Black, 420, y) : g3.DrawString("cm", fnt, Brushes.Black, 650, y) : g3.DrawString("3", fntt, Brushes.Black, 687, y + 5)
        g3.DrawString(monkota(15).ToString & "π", fnt, Brushes.Black, 220, y)
        If monkota(17) = 1 Then
            g3.DrawString(monkota(16).ToString & "π", fnt, Brushes.Black, 520, y)
        Else
            pbun(520, y, monkota(16), monkota(17), True)
        End If


        g.DrawImage(img3, 0, 0, 450, 270)
        PictureBox1.Image = img
    End Sub
    ''' <summary>
    ''' Draws ue/si at (xx, yy) on g3, estimating each digit as 18 pixels wide. The bar sits at
    ''' yy+17, the numerator above it and the denominator below. The shorter number is centred over
    ''' the longer one. With pai True, π follows the bar. Example: ue=128, si=3 gives ml=54 and
    ''' ms=18, so dif=18. The bar runs from xx+2 to xx+63, 3 is drawn at xx+21, and π at xx+59. A
    ''' minus sign counts as one digit.
    ''' </summary>
    Public Sub pbun(xx As Integer, yy As Integer, ue As Integer, si As Integer, pai As Boolean)
        Dim u As String = ue.ToString
        Dim s As String = si.ToString
        Dim p As String
        Dim ul As Integer = u.Length
        Dim sl As Integer = s.Length
        Dim ml As Integer = ul * 18
        Dim ms As Integer = sl * 18
        If pai = True Then
            p = "π"
        Else
            p = ""
        End If

        ' Equal lengths take this branch with dif = 0. The width difference is a multiple of 18,
        ' so halving it gives an exact integer.
        If ul >= sl Then
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + ml + 9, yy + 17)
            g3.DrawString(u, fnt, Brushes.Black, xx + 3, yy - 17)
            Dim dif As Integer = (ml - ms) / 2
            g3.DrawString(s, fnt, Brushes.Black, xx + 3 + dif, yy + 17)
            g3.DrawString(p, fnt, Brushes.Black, xx + ml + 5, yy - 3)
        Else
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + ms + 9, yy + 17)
            Dim dif As Integer = (ms - ml) / 2
            g3.DrawString(u, fnt, Brushes.Black, xx + 3 + dif, yy - 17)
            g3.DrawString(s, fnt, Brushes.Black, xx + 3, yy + 17)
            g3.DrawString(p, fnt, Brushes.Black, xx + ms + 5, yy - 3)
        End If
    End Sub

    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        ' Nothing is copied unless the user answers Yes.
        Dim result As DialogResult = MessageBox.Show("クリックボードにコピーしますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If result = Windows.Forms.DialogResult.Yes Then
            ' Passing True keeps the image on the clipboard after the application exits.
            With PictureBox1
                'クリップボードにコピーできるデータがある時
                If .Image IsNot Nothing Then
                    'クリップボードに画像を貼り付ける
                    Windows.Forms.Clipboard.SetDataObject(.Image, True)
                End If
            End With
            MessageBox.Show("クリックボードにコピーしました。")
        End If
    End Sub
End Class
