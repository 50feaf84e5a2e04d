''' <summary>
''' The splicer's error records (eight slots of 30 bytes from byte 132) and the X/Y image of each
''' slot.
''' </summary>
Public Class TstrFluidData

    Inherits TStructureBase

    Public mImageSize As Integer
    Public mImageBuffer() As Byte

    ' seq#type#start#offset#length#array#values#row#min#max#increment#syosu#name#nameJpn#notedit#title#titleJpn#unit#format
    Private Shared ReadOnly mItemTable() As String = { _
        "0##0#0#0#1##0#0#0#0#0####Error Data#エラーデータ##", _
        "1#datetime#132#30#6#8##1#0#0#0#0####Date#日付##", _
        "2#bit#138#30#2#8##2#0#0#0#0####Fiber Error#接続エラー##", _
        "3#bit#140#30#2#8##3#0#0#0#0####Diagnostic Test Error#診断エラー##", _
        "4#int#142#30#2#8##4#0#0#0#0####Image No.#画像番号##0"}

    Public Sub New()
        SetUpTable(100, 30, 80, 132 + 30 * 8, 8, mItemTable)
        ' One image is the X view then the Y view, 320 x 240 pixels at 4 bits each.
        Me.mImageSize = 76800
        ReDim Me.mImageBuffer(Me.mImageSize * 8 - 1)
    End Sub
End Class
