' Stand-in for the spreadsheet application, which can't be had here. CreateObject finds it by its
' ProgId. It opens and saves no file: a workbook that exists on disk opens as one empty sheet, so
' it has only the members that ConvertCurrentItem calls on such a workbook (merging needs a
' second sheet).
Imports System.Runtime.InteropServices

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks()
    End Class

    Public Class Workbooks
        Public Function Open(ByVal fileName As String) As Workbook
            If Not IO.File.Exists(fileName) Then Throw New IO.FileNotFoundException(fileName)
            Return New Workbook()
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets()

        Public Sub Close(ByVal saveChanges As Boolean)
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly _sheets As New List(Of Worksheet) From {New Worksheet With {.Name = "Sheet1"}}

        Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
            Get
                Return _sheets(index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _sheets.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _sheets.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Public Property Name As String

        Public Sub Activate()
        End Sub
    End Class

End Namespace
