Imports WelvoVik

''' <summary>
''' The image rule: two 4-bit pixels a byte, left in the high nibble, X view then Y view.
''' </summary>
Public Class BitmapTests

    <Fact>
    Public Sub ViewsAreGreyLevelsAndRotateAQuarter()
        ' Each view is 320×240 pixels at two pixels a byte, so 38400 bytes; the X view comes first
        ' and the Y view follows, 76800 bytes in all.
        Dim buf(76799) As Byte
        ' The high nibble 15 makes pixel (0,0) white. The low nibble 1 is pixel (1,0), and level n
        ' shows as grey 17·n, so it reads 17.
        buf(0) = &HF1
        ' Byte 159 of the Y view's first row holds pixels 318 and 319. Here &H8 sets only the low
        ' nibble, so pixel 319 becomes level 8, which is grey 136.
        buf(38400 + 159) = &H8
        Dim utl As New TSelnodorBitmap
        ' The third argument picks the view (0 for X, 1 for Y), and True in the second turns the
        ' result a quarter.
        Using x As Bitmap = utl.MemImage16To24rgbBmp(buf, False, 0), y As Bitmap = utl.MemImage16To24rgbBmp(buf, False, 1), turned As Bitmap = utl.MemImage16To24rgbBmp(buf, True, 0)
            Assert.Equal(New Size(320, 240), x.Size)
            Assert.Equal(Color.FromArgb(255, 255, 255), x.GetPixel(0, 0))
            Assert.Equal(Color.FromArgb(17, 17, 17), x.GetPixel(1, 0))
            Assert.Equal(Color.FromArgb(136, 136, 136), y.GetPixel(319, 0))
            Assert.Equal(Color.FromArgb(0, 0, 0), y.GetPixel(0, 0))
            ' Turned, the X view's top row becomes column 239, so pixel (0,0) lands at (239,0) and
            ' pixel (1,0) at (239,1).
            Assert.Equal(New Size(240, 320), turned.Size)
            Assert.Equal(Color.FromArgb(255, 255, 255), turned.GetPixel(239, 0))
            Assert.Equal(Color.FromArgb(17, 17, 17), turned.GetPixel(239, 1))
        End Using
    End Sub

End Class
