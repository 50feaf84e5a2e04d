''' <summary>
''' The splicer's heater modes: 10 modes of 128 bytes, one grid column each. The code table that
''' GetMSH_Init reads has the same record layout (sleeve type code, name).
''' </summary>
Public Class TstrHeaterMode

    Inherits TStructureBase

    ' seq#type#start#offset#length#array#values#row#min#max#increment#syosu#name#nameJpn#notedit#title#titleJpn#unit#format
    Private Shared ReadOnly mItemTable() As String = { _
        "0##0#0#0#1#*SplicerModel*#0#0#0#0#0####Heater Mode#加熱モード##", _
        "1#enum#0#128#2#10##1#0#0#0#0#BLANK,40mm,60mm#BLANK,40mm,60mm##Sleeve Type#スリーブ種類##", _
        "2#ubyte#2#128#16#10##2#0#0#0#0####Name#名称##", _
        "3#int#18#128#2#10##3#0#999#0#0####Heating Time#加熱時間#s#0"}

    Public Sub New()
        SetUpTable(160, 40, 80, 10 * 128, 10, mItemTable)
        ReDim Me.mIniBuffer(Me.mBufferSize - 1)
    End Sub
End Class
