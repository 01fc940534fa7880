Imports System.IO

Namespace GetAllFiles

    Public Class CustomDirectory

        Public Enum DirectoryOption
            TopDirectoryOnly = 0
            AllDirectories = 1
        End Enum

        ''' <summary>
        ''' Returns the files in path whose names fit pattern, in path alone or in its subfolders
        ''' as well.
        ''' </summary>
        Public Shared Function GetFiles(ByVal path As String, ByVal pattern As String, ByVal [option] As DirectoryOption) As String()
            Return Directory.GetFiles(path, pattern, CType([option], SearchOption))
        End Function

    End Class

End Namespace
