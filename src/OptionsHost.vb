''' <summary>
''' Holds the program's one error dialog, which SaveWorkbook and ConvertCurrentItem show when a
''' file can't be converted.
''' </summary>
Public Module OptionsHost
    Public ReadOnly ErrorForm As New ErrorForm()
End Module
