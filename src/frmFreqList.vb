Option Explicit On
' The radio control panel: WndProc in frmMain writes the frequency and mode into Label3.
Public Class frmFreqList
End Class
