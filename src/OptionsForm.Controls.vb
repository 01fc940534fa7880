' Holds the component fields of the options form: file, folder and color dialogs, a timer, two
' context menus with menu items, panels, labels, buttons, check boxes, a combo box, a radio button
' and two background workers. Every field is declared WithEvents, so any method in this class
' whose Handles clause names a field is attached to whatever object is assigned to that field and
' detached when it is replaced.
Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents FileDialog As OpenFileDialog
    Friend WithEvents FolderDialog As FolderBrowserDialog
    Friend WithEvents ColorPicker As ColorDialog
    Friend WithEvents UpdateTimer As Timer
    Friend WithEvents ContextMenu As ContextMenuStrip
    Friend WithEvents MenuItem1 As ToolStripMenuItem
    Friend WithEvents MenuItem2 As ToolStripMenuItem
    Friend WithEvents MenuItem3 As ToolStripMenuItem
    Friend WithEvents ContextMenu2 As ContextMenuStrip
    Friend WithEvents MenuItem4 As ToolStripMenuItem
    Friend WithEvents MenuItem5 As ToolStripMenuItem
    Friend WithEvents MenuItem6 As ToolStripMenuItem
    Friend WithEvents MenuItem7 As ToolStripMenuItem
    Friend WithEvents MenuItem8 As ToolStripMenuItem
    Friend WithEvents MenuItem9 As ToolStripMenuItem
    Friend WithEvents StatusLabel1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel52 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label4 As Label
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so form controls should be changed
    ''' only from ProgressChanged or RunWorkerCompleted. When the worker is started from the UI
    ''' thread, those events are raised on it.
    ''' </summary>
    Friend WithEvents Worker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Worker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents ReleaseButton As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents Panel18 As Panel
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ComboBox1 As ComboBox
    ''' <summary>
    ''' Private, unlike the Friend fields, so only code inside OptionsForm can reach this check box.
    ''' </summary>
    Private WithEvents CheckBox5 As CheckBox
    Friend WithEvents MinimizeButton As Button
    Friend WithEvents ThisFolderRadio As RadioButton

End Class
