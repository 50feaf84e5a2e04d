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

        Me.mTitleWidth = 160
        Me.mUnitWidth = 40
        Me.mItemWidth = 130
        Me.mBufferSize = 95600 * 10
        ReDim Me.mBuffer(Me.mBufferSize - 1)
        Me.mUpdownReadOnly = True
        ReDim Me.mModeSetting(0, 0)
        ReDim Me.mColMode(1999)
        Me.mModelFieldNo = -99
        Me.mDefaultMode = 0
        Me.mModeSetting(0, 0) = ""
        Me.mGetData = False
        SetCheckItems(mItemTable)
        InitCheckItem()

    End Sub
End Class
