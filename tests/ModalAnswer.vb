''' <summary>
''' Answers the modal dialogs that open while a test drives the program: a timer, started before
''' the call, gives every modal form on screen the chosen result and keeps it in Answered.
''' </summary>
Friend Class ModalAnswer
    Implements IDisposable

    Public ReadOnly Answered As New HashSet(Of Form)
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Public Sub New(ByVal result As DialogResult)
        AddHandler _timer.Tick, Sub()
                                    For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToArray()
                                        Answered.Add(dialog)
                                        dialog.BeginInvoke(Sub() dialog.DialogResult = result)
                                    Next
                                End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
