''' <summary>
''' Declares no members of its own, so everything comes from TStructureBase.
''' </summary>
Public Class TstrSecretData

    Inherits TStructureBase

End Class
