' When the form loads, it copies answer values from Form31.monkota into its own array. It then
' draws six labelled rows of surface-area and volume figures onto a full-size 720x450 canvas and
' scales that canvas into the smaller bitmap shown in PictureBox1. Button1 hides itself, captures
' the form's client area into memoryImage and prints that capture at a fixed offset after a print
' dialog. Clicking the picture offers to copy its image to the clipboard. The canvas g3 is shared
' by Form33_Load and pbun, so fractions must be drawn before the final scaling step.
Imports System.Drawing.Printing
Public Class Form33
    Private memoryImage As Bitmap
    ''' <summary>
    ''' img is the reduced copy shown on screen, and img3 is the full-size drawing surface that
    ''' every DrawString targets.
    ''' </summary>
    Dim img As New Bitmap(495, 260)
    Dim g As Graphics = Graphics.FromImage(img)
    Dim img3 As New Bitmap(720, 450)
    Dim g3 As Graphics = Graphics.FromImage(img3)
    Dim fnt As New Font("ＭＳ 明朝", 24)
    Dim fntt As New Font("ＭＳ Ｐゴシック", 12)
    Dim pen2b As New Pen(Color.Black, 2)
    ''' <summary>
    ''' Only indexes 1 to 15 are filled from Form31, and index 0 stays 0. Each row uses a pair:
    ''' surface area then volume, or numerator then denominator for row 5.
    ''' </summary>
    Dim monkota(15) As Integer
    Const SRCCOPY As Integer = &HCC0020 '転送元を転送先に上書きする指定

    ''' <summary>
    ''' memoryImage must be set before Print runs, because the PrintPage handler reads it. The
    ''' capture is disposed whether the dialog was confirmed or cancelled.
    ''' </summary>
    Public Sub PrintForm(ByVal frm As Form)
        '印刷するイメージを取得する
        memoryImage = CaptureControl(frm)

        'PrintDocumentオブジェクトの作成
        Dim pd As New PrintDocument()
        '印刷ボタンが押されたときのイベントハンドラを追加
        AddHandler pd.PrintPage, AddressOf PrintDocument1_PrintPage

        '印刷ダイアログを表示する
        Dim ppd As New PrintDialog()
        ppd.Document = pd

        If ppd.ShowDialog() = DialogResult.OK Then
            ' Print raises PrintPage, and the handler never sets HasMorePages, so exactly one page
            ' is produced.
            pd.Print()
        End If

        memoryImage.Dispose()
    End Sub

    ''' <summary>
    ''' BitBlt copies the pixels currently painted on the control, so callers must refresh first for
    ''' recent changes to appear in the returned bitmap.
    ''' </summary>
    Public Function CaptureControl(ByVal ctrl As Control) As Bitmap
        'コントロールのGraphicsオブジェクトを取得
        Dim g As Graphics = ctrl.CreateGraphics()
        'コントロールと同じ大きさのBitmapオブジェクトを作成
        Dim bmp As New Bitmap(ctrl.ClientRectangle.Width, ctrl.ClientRectangle.Height, g)
        'BitmapのGraphicsオブジェクトを作成
        Dim memg As Graphics = Graphics.FromImage(bmp)
        'コントロールのデバイスコンテキストを取得
        Dim dc As IntPtr = g.GetHdc()
        'Bitmapのデバイスコンテキストを取得
        Dim memdc As IntPtr = memg.GetHdc()

        'Bitmapにコントロールをコピーする
        BitBlt(memdc, 0, 0, bmp.Width, bmp.Height, dc, 0, 0, SRCCOPY)

        'リソースを解放する
        g.ReleaseHdc(dc)
        ' Both device contexts are released before their Graphics objects are disposed. The bitmap
        ' itself is returned undisposed and belongs to the caller.
        memg.ReleaseHdc(memdc)
        memg.Dispose()
        g.Dispose()

        Return bmp
    End Function

    ' BitBlt
    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean


    ''' <summary>
    ''' The capture is drawn unscaled, with its top-left corner 75 units in from the page's top-left
    ''' corner.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        '印刷するイメージを描画
        e.Graphics.DrawImage(memoryImage, 75, 75)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The button is hidden and the background turned white before PrintForm, because the
        ' capture happens inside it, and the form is repainted so the capture shows them. Both are
        ' restored afterwards.
        Button1.Hide()
        BackColor = Color.White
        Refresh()
        PrintForm(Me)
        BackColor = SystemColors.Control
        Button1.Show()
    End Sub

    Private Sub Form33_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i, j As Integer
        For i = 1 To 15
            monkota(i) = Form31.monkota(i)
        Next i
        ' The canvas is filled white first so that unpainted areas are not left transparent.
        g3.FillRectangle(Brushes.White, 0, 0, img3.Width, img3.Height)
        j = 20
        g3.DrawString("(1)  表面積", fnt, Brushes.Black, 0, j)
        g3.DrawString("cm", fnt, Brushes.Black, 350, j)
        ' The smaller "2" or "3", drawn 37 pixels right of "cm" and 5 pixels lower, forms the unit
        ' cm² or cm³.
        g3.DrawString("2", fntt, Brushes.Black, 387, j + 5)
        g3.DrawString("体積", fnt, Brushes.Black, 420, j)
        g3.DrawString("cm", fnt, Brushes.Black, 650, j)
        g3.DrawString("3", fntt, Brushes.Black, 687, j + 5)
        g3.DrawString(monkota(1).ToString, fnt, Brushes.Black, 220, j)
        g3.DrawString(monkota(2).ToString, fnt, Brushes.Black, 520, j)
        j = 90
        g3.DrawString("(2)  表面積", fnt, Brushes.Black, 0, j)
        g3.DrawString("cm", fnt, Brushes.Black, 350, j)
        g3.DrawString("2", fntt, Brushes.Black, 387, j + 5)
        g3.DrawString("体積", fnt, Brushes.Black, 420, j)
        g3.DrawString("cm", fnt, Brushes.Black, 650, j)
        g3.DrawString("3", fntt, Brushes.Black, 687, j + 5)
        g3.DrawString(monkota(3).ToString, fnt, Brushes.Black, 220, j)
        g3.DrawString(monkota(4).ToString, fnt, Brushes.Black, 520, j)
        j = 160
        g3.DrawString("(3)  表面積", fnt, Brushes.Black, 0, j)
        g3.DrawString("cm", fnt, Brushes.Black, 350, j)
        g3.DrawString("2", fntt, Brushes.Black, 387, j + 5)
        g3.DrawString("体積", fnt, Brushes.Black, 420, j)
        g3.DrawString("cm", fnt, Brushes.Black, 650, j)
        g3.DrawString("3", fntt, Brushes.Black, 687, j + 5)
        ' Rows 3 and 4 append π to both values.
        g3.DrawString(monkota(5).ToString & "π", fnt, Brushes.Black, 220, j)
        g3.DrawString(monkota(6).ToString & "π", fnt, Brushes.Black, 520, j)
        j = 230
        g3.DrawString("(4)  表面積", fnt, Brushes.Black, 0, j)
        g3.DrawString("cm", fnt, Brushes.Black, 350, j)
        g3.DrawString("2", fntt, Brushes.Black, 387, j + 5)
        g3.DrawString("体積", fnt, Brushes.Black, 420, j)
        g3.DrawString("cm", fnt, Brushes.Black, 650, j)
        g3.DrawString("3", fntt, Brushes.Black, 687, j + 5)
        g3.DrawString(monkota(7).ToString & "π", fnt, Brushes.Black, 220, j)
        g3.DrawString(monkota(8).ToString & "π", fnt, Brushes.Black, 520, j)
        j = 300
        g3.DrawString("(5)  体積", fnt, Brushes.Black, 0, j)
        g3.DrawString("cm", fnt, Brushes.Black, 350, j)
        g3.DrawString("3", fntt, Brushes.Black, 387, j + 5)
        ' Row 5 has only a volume. A denominator of 1 prints the plain numerator, while any other
        ' value draws a stacked fraction without π.
        If monkota(10) = 1 Then
            g3.DrawString(monkota(9).ToString, fnt, Brushes.Black, 220, j)
        Else
            pbun(220, j, monkota(9), monkota(10), False)
        End If
        j = 370
        g3.DrawString("(6)  表面積", fnt, Brushes.Black, 0, j)
        g3.DrawString("cm", fnt, Brushes.Black, 350, j)
        g3.DrawString("2", fntt, Brushes.Black, 387, j + 5)
        g3.DrawString("体積", fnt, Brushes.Black, 420, j)
        g3.DrawString("cm", fnt, Brushes.Black, 650, j)
        g3.DrawString("3", fntt, Brushes.Black, 687, j + 5)
        g3.DrawString(monkota(11).ToString, fnt, Brushes.Black, 220, j)
        g3.DrawString(monkota(12).ToString, fnt, Brushes.Black, 520, j)
        ' The 720x450 canvas is drawn scaled to 450x270 into img.
        g.DrawImage(img3, 0, 0, 450, 270)
        PictureBox1.Image = img
    End Sub

    ''' <summary>
    ''' pbun draws ue over si, with the bar at yy+17, and estimates 18 pixels per digit. For
    ''' example, ue=125 and si=3 give lenmoji=54 and hirox=18, so the bar runs from xx+2 to xx+63,
    ''' the 3 sits 18 pixels in at xx+21, and the optional π lands at xx+59.
    ''' </summary>
    Sub pbun(ByVal xx As Integer, ByVal yy As Integer, ByVal ue As Integer, ByVal si As Integer, ByVal pai As Boolean)
        Dim s1, s2, kig As String
        s1 = ue.ToString
        s2 = si.ToString
        Dim len1, len2, hirox, lenmoji, x1 As Integer
        len1 = s1.Length
        len2 = s2.Length
        lenmoji = len1 * 18
        hirox = len2 * 18
        If pai Then
            kig = "π"
        Else
            kig = ""
        End If
        If len1 >= len2 Then
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + lenmoji + 9, yy + 17)
            g3.DrawString(s1, fnt, Brushes.Black, xx + 3, yy - 17)
            ' Both widths are multiples of 18, so halving their difference always gives a whole
            ' multiple of 9, and CInt never has to round.
            x1 = CInt((lenmoji - hirox) / 2)
            g3.DrawString(s2, fnt, Brushes.Black, xx + 3 + x1, yy + 17)
            g3.DrawString(kig, fnt, Brushes.Black, xx + lenmoji + 5, yy - 3)
        Else
            g3.DrawLine(pen2b, xx + 2, yy + 17, xx + hirox + 9, yy + 17)
            x1 = CInt((hirox - lenmoji) / 2)
            g3.DrawString(s1, fnt, Brushes.Black, xx + 3 + x1, yy - 17)
            g3.DrawString(s2, fnt, Brushes.Black, xx + 3, yy + 17)
            g3.DrawString(kig, fnt, Brushes.Black, xx + hirox + 5, yy - 3)
        End If
    End Sub

    ''' <summary>
    ''' Passing True to SetDataObject keeps the image on the clipboard after the application exits.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        Dim rs As DialogResult = MessageBox.Show("クリックボードにコピーしますか？", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If rs = DialogResult.Yes Then
            With Me.PictureBox1
                If Not .Image Is Nothing Then
                    Clipboard.SetDataObject(.Image, True)
                End If
            End With
            MessageBox.Show("クリックボードにコピーしました。")
        End If
    End Sub
End Class
