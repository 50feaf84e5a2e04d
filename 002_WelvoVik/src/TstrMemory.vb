Public Class TstrMemory

    Inherits TStructureBase

End Class
