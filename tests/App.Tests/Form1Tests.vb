Public Class Form1Tests

    ' Form1 as Main creates it, with its own OnPaint reachable for a Graphics from a Bitmap.
    Private Class PaintedForm
        Inherits GDIPlus.Form1

        Public Function PaintToBitmap() As Bitmap
            Dim bmp As New Bitmap(ClientSize.Width, ClientSize.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                OnPaint(New PaintEventArgs(g, ClientRectangle))
            End Using
            Return bmp
        End Function
    End Class

    Private Shared Function DarkPixels(bmp As Bitmap, x As Integer, y As Integer, w As Integer, h As Integer) As Integer
        Dim count As Integer = 0
        For px As Integer = x To x + w - 1
            For py As Integer = y To y + h - 1
                Dim c As Color = bmp.GetPixel(px, py)
                If c.R < 128 AndAlso c.G < 128 AndAlso c.B < 128 Then count += 1
            Next
        Next
        Return count
    End Function

    <Fact>
    Public Sub PaintsAlignedTextInRedBoxesAndTabbedRows()
        Dim bmp As Bitmap
        Using form As New PaintedForm()
            bmp = form.PaintToBitmap()
        End Using

        ' Red outlines of the three 80x100 boxes and the line-break box.
        For Each pt As Point In {New Point(10, 60), New Point(90, 60), New Point(50, 110),
                                 New Point(10, 170), New Point(50, 220),
                                 New Point(10, 280), New Point(90, 280), New Point(50, 330),
                                 New Point(120, 60), New Point(200, 60)}
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(pt.X, pt.Y).ToArgb())
        Next

        ' Box 1: text at the top only.
        Assert.True(DarkPixels(bmp, 11, 11, 79, 30) > 0)
        Assert.Equal(0, DarkPixels(bmp, 11, 60, 79, 49))
        ' Box 2: text in the middle, none at the top or bottom.
        Assert.True(DarkPixels(bmp, 11, 150, 79, 40) > 0)
        Assert.Equal(0, DarkPixels(bmp, 11, 121, 79, 20))
        Assert.Equal(0, DarkPixels(bmp, 11, 200, 79, 19))
        ' Box 3: text at the bottom only.
        Assert.True(DarkPixels(bmp, 11, 299, 79, 30) > 0)
        Assert.Equal(0, DarkPixels(bmp, 11, 231, 79, 49))

        ' The line-break box holds text.
        Assert.True(DarkPixels(bmp, 121, 11, 79, 30) > 0)

        ' Three tab-separated rows at (120,120): names, then the gap a tab leaves, then the dishes.
        For row As Integer = 0 To 2
            Assert.True(DarkPixels(bmp, 120, 120 + row * 17, 20, 17) > 0)
            Assert.True(DarkPixels(bmp, 200, 120 + row * 17, 20, 17) > 0)
        Next
        Assert.Equal(0, DarkPixels(bmp, 172, 120, 25, 51))

        ' The row at (120,230): a word at each tab stop (100 and 200 past x 120), blank between.
        Assert.True(DarkPixels(bmp, 120, 230, 30, 20) > 0)
        Assert.Equal(0, DarkPixels(bmp, 160, 230, 55, 20))
        Assert.True(DarkPixels(bmp, 220, 230, 30, 20) > 0)
        Assert.Equal(0, DarkPixels(bmp, 260, 230, 55, 20))
        Assert.True(DarkPixels(bmp, 320, 230, 40, 20) > 0)
    End Sub

End Class
