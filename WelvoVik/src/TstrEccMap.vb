' Configures a TStructureBase subclass with fixed column widths, a 3840-byte buffer and one empty
' mode setting; its only code is this constructor.
Imports UsbClassCpp

Public Class TstrEccMap

    Inherits TStructureBase

    Public Sub New()

        Me.mTitleWidth = 100
        Me.mUnitWidth = 30
        Me.mItemWidth = 80
        Me.mBufferSize = 3840
        ' The upper bound is size minus 1, giving exactly 3840 elements.
        ReDim Me.mBuffer(Me.mBufferSize - 1)
        Me.mUpdownReadOnly = False
        ReDim Me.mModeSetting(0, 0)
        ReDim Me.mColMode(10)
        Me.mModelFieldNo = -99
        Me.mDefaultMode = 0
        Me.mModeSetting(0, 0) = ""
        Me.mGetData = False

    End Sub
End Class
