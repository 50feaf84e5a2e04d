''' <summary>
''' The splicer's splice results: up to 2000 records of 478 bytes (ten pages of 200), one grid
''' column each.
''' </summary>
Public Class TstrMemory

    Inherits TStructureBase

    ' seq#type#start#offset#length#array#values#row#min#max#increment#syosu#name#nameJpn#notedit#title#titleJpn#unit#format
    Private Shared ReadOnly mItemTable() As String = { _
        "0##0#0#0#1#*SplicerModel*#0#0#0#0#0####Splice Results#接続実績##", _
        "1#datetime#0#478#6#2000##1#0#0#0#0####Date#日付##", _
        "114#enum#6#478#2#2000##2#0#0#0#0#BLANK,AUTO,SM,NZ,DS,MM#BLANK,AUTO,SM,NZ,DS,GI##Fiber Type#ファイバ種類##", _
        "115#int#8#478#2#2000##3#0#0#0#2####Estimated Loss#推定ロス#dB#0.00"}

    Public Sub New()
        SetUpTable(160, 40, 130, 95600 * 10, 2000, mItemTable)
        Me.mUpdownReadOnly = True
    End Sub
End Class
