Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' Makes bitmaps of the splicer's images: each view is 320 x 240 pixels, 4 bits a pixel
''' (16 grey levels, 15 white), two pixels a byte with the left one in the high nibble, rows top
''' to bottom. An image holds the X view, then the Y view.
''' </summary>
Public Class TSelnodorBitmap

    Public Const VIEW_WIDTH As Integer = 320
    Public Const VIEW_HEIGHT As Integer = 240
    Public Const VIEW_BYTES As Integer = VIEW_WIDTH * VIEW_HEIGHT \ 2

    ''' <summary>
    ''' A 24-bit bitmap of view pView (0 = X, 1 = Y) of pBuffer, turned a quarter clockwise to
    ''' 240 x 320 when pRotate is True.
    ''' </summary>
    Public Function MemImage16To24rgbBmp(ByVal pBuffer() As Byte, ByVal pRotate As Boolean, ByVal pView As Integer) As Bitmap
        Dim bmp As New Bitmap(VIEW_WIDTH, VIEW_HEIGHT, PixelFormat.Format24bppRgb)
        Dim data As BitmapData = bmp.LockBits(New Rectangle(0, 0, VIEW_WIDTH, VIEW_HEIGHT), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
        Dim row(data.Stride - 1) As Byte
        Dim nOffset As Integer = pView * VIEW_BYTES
        Dim nLevel As Integer

        For y As Integer = 0 To VIEW_HEIGHT - 1
            For x As Integer = 0 To VIEW_WIDTH - 1
                nLevel = pBuffer(nOffset + (y * VIEW_WIDTH + x) \ 2)
                If (x And 1) = 0 Then
                    nLevel = nLevel >> 4
                Else
                    nLevel = nLevel And &HF
                End If
                row(x * 3) = CByte(nLevel * 17)
                row(x * 3 + 1) = row(x * 3)
                row(x * 3 + 2) = row(x * 3)
            Next
            Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, data.Stride)
        Next
        bmp.UnlockBits(data)

        If pRotate Then bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
        Return bmp
    End Function

End Class
