Option Explicit On
Public Class frmSub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        My.Settings.Radio1 = TextBox1.Text
        My.Settings.Radio2 = TextBox2.Text
        ' Renaming the radio in use shows the new name at once; the other waits for message 99.
        If flagTRX1 Then frmMain.Label4.Text = TextBox1.Text
        If flagTRX2 Then frmMain.Label4.Text = TextBox2.Text
        Me.Close()
    End Sub
End Class
