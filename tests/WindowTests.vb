Imports System.Reflection

''' <summary>
''' Checks the window's own handling of a mouse drag, its minimize button and its font list helper,
''' calling protected handlers through reflection so no real input is needed.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' Calls Control's protected OnMouseDown, OnMouseMove and OnMouseUp in that order, all with the
    ''' left button at one client point.
    ''' </summary>
    Private Shared Sub Drag(ByVal form As OptionsForm, ByVal x As Integer, ByVal y As Integer)
        For Each handler As String In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
            GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Next
    End Sub

    <Fact>
    Public Sub DraggingTheTopStripMovesTheWindow()
        Using form As New OptionsForm()
            form.Show()
            Dim start As New Point(Control.MousePosition.X - 210, Control.MousePosition.Y + 40)
            form.Location = start
            ' A press at y = 100 must leave the window where it was.
            Drag(form, 250, 100)
            Assert.Equal(start, form.Location)
            Drag(form, 250, 20)
            ' A press at (250, 20) must move the window so that point sits under the cursor:
            ' Location becomes MousePosition minus (250, 20).
            Assert.Equal(New Point(Control.MousePosition.X - 250, Control.MousePosition.Y - 20), form.Location)
        End Using
    End Sub

    <Fact>
    Public Sub TheMinimizeButtonMinimizesTheWindow()
        ' Unshown, since without a window manager X keeps a shown window's state as it is.
        Using form As New OptionsForm()
            GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.MinimizeButton, {EventArgs.Empty})
            Assert.Equal(FormWindowState.Minimized, form.WindowState)
        End Using
    End Sub

    <Fact>
    Public Sub FillFontFamiliesListsTheFontsAndSelectsTheFirst()
        Using form As New OptionsForm(), fonts As New ToolStripComboBox()
            form.FillFontFamilies(fonts)
            Assert.Equal(FontFamily.Families.Select(Function(family) family.Name), fonts.Items.Cast(Of String)())
            Assert.Equal(0, fonts.SelectedIndex)
        End Using
    End Sub

End Class
