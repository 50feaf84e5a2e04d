''' <summary>
''' The splicer's splice modes: 30 modes of 256 bytes, one grid column each. The code table that
''' GetMSS_Init reads has the same record layout (fiber type code, fiber count, name).
''' </summary>
Public Class TstrSplicerMode

    Inherits TStructureBase

    ' seq#type#start#offset#length#array#values#row#min#max#increment#syosu#name#nameJpn#notedit#title#titleJpn#unit#format
    Private Shared ReadOnly mItemTable() As String = { _
        "0##0#0#0#1#*SplicerModel*#0#0#0#0#0####Splice Mode#接続モード##", _
        "1#enum#0#256#2#30##1#0#0#0#0#BLANK,AUTO,SM,NZ,DS,MM#BLANK,AUTO,SM,NZ,DS,GI##Fiber Type#ファイバ種類##", _
        "2#int#2#256#2#30##2#0#0#0#0####Fiber Count#ファイバ心数##0", _
        "3#ubyte#4#256#16#30##3#0#0#0#0####Name#名称##", _
        "7#enum#20#256#2#30##4#0#0#0#0#Core,Clad,Manual#コア,外径,手動##Alignment#調心方法##", _
        "8#int#22#256#2#30##5#0#200#0#0####Ecf#Ecf##0", _
        "9#bool#24#256#1#30##6#0#0#0#0#OFF,ON#OFF,ON##Auto Arc Power#自動放電パワー##"}

    Public Sub New()
        SetUpTable(160, 40, 80, 30 * 256, 30, mItemTable)
        ReDim Me.mIniBuffer(Me.mBufferSize - 1)
    End Sub
End Class
