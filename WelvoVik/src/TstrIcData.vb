''' <summary>
''' Declares no members of its own, so everything comes from TStructureBase.
''' </summary>
Public Class TstrIcData

    Inherits TStructureBase

End Class
