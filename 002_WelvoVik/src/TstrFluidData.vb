''' <summary>
''' The splicer's error records (eight slots) and the X/Y image of each slot.
''' </summary>
Public Class TstrFluidData

    Inherits TStructureBase

    Public mImageSize As Integer
    Public mImageBuffer() As Byte

    Public Sub New()

        ' One image is the X view then the Y view, 320 x 240 pixels at 4 bits each.
        Me.mImageSize = 76800
        ReDim Me.mImageBuffer(Me.mImageSize * 8 - 1)

    End Sub
End Class
