Option Explicit On
Public Class frmClock
    Private Sub frmClock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills Label1 at once, so it isn't blank until Timer1's first tick.
        ShowTime()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ShowTime()
    End Sub

    Private Sub ShowTime()
        ' HH is the 24-hour clock, as in 14:05:09 UTC.
        Label1.Text = Format(DateTime.UtcNow, "HH:mm:ss") & " UTC"
    End Sub
End Class
