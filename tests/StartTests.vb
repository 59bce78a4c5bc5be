Public Class StartTests
    <Fact>
    Public Sub ShownFormDrawsThePalette()
        Using f As New WindowsApplication8.Form1()
            f.Show()
            Dim bmp As Bitmap = f.PictureBox1.Image
            Assert.Equal(New Size(765, 105), bmp.Size)
            ' Swatch R, G, B sits at x = 15R + 110B, y = 15G; levels 0, 42, 85, 128, 170, 212, 255.
            Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), bmp.GetPixel(15 * 6 + 7, 7).ToArgb())
            Assert.Equal(Color.FromArgb(42, 128, 212).ToArgb(), bmp.GetPixel(15 * 1 + 110 * 5 + 7, 15 * 3 + 7).ToArgb())
            Assert.Equal(Color.FromArgb(255, 255, 255).ToArgb(), bmp.GetPixel(15 * 6 + 110 * 6 + 14, 15 * 6 + 14).ToArgb())
        End Using
    End Sub
End Class
