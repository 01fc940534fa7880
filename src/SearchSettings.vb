''' <summary>
''' Declares no members; OptionsForm holds a field of this type.
''' </summary>
Public Class SearchSettings
End Class
