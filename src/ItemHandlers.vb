''' <summary>
''' Let AddListItem and SetItemText re-invoke themselves on the UI thread through Me.Invoke.
''' </summary>
Public Delegate Sub AddItemHandler(ByVal target As Object, ByVal imageIndex As Integer, ByVal itemText As String, ByVal itemPath As String)
Public Delegate Sub SetItemHandler(ByVal target As Object, ByVal label As Object, ByVal text As String)
