''' <summary>
''' The program's settings: the sheet choice that ExportDialog stores (rt active sheet, ru first
''' sheet, rv all sheets with rw merged or rx separate files), the list cap switch and the counters
''' that the main window resets.
''' </summary>
Public Module AppSettings
    Public rt, rv, ru, rw, rx As Integer
    Public NoOfFiles As Boolean
    Public Rcensignumber1, Rcensignumber2, Rcensignumber3, Rcensignumber4, Rcensignumber5 As Integer
End Module
