Public Class TstrHeaterMode

    Inherits TStructureBase

End Class
