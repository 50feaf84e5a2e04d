Public Class TstrSplicerMode

    Inherits TStructureBase

End Class
