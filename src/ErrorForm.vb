''' <summary>
''' A plain dialog saying that a file could not be converted, with an OK button.
''' </summary>
Public Class ErrorForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Dim okButton As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Controls.Add(New Label With {.Text = "The file could not be converted.", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Controls.Add(okButton)
        AcceptButton = okButton
        ClientSize = New Size(280, 90)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        Text = "Error"
    End Sub

End Class
