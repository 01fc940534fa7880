''' <summary>
''' Runs OptionsForm as the main window on a single-threaded apartment thread.
''' </summary>
Module Program
    <STAThread>
    Sub Main()
        Application.Run(New OptionsForm())
    End Sub
End Module
