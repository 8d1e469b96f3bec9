Option Explicit On
''' <summary>
''' Logger32 stand-in's window: answers the registered messages "Logger32 1" to "Logger32 5" and
''' writes each one it receives to Log, a line each.
''' </summary>
Public Class frmLogger32
    Public Refusals As Integer          ' how many names, from "Logger32 1" on, are refused
    Public Log As IO.TextWriter = Console.Out
    Public yourRadioLeft As Boolean
    Private ReadOnly names As Integer() = Enumerable.Range(1, 5).Select(Function(i) RegisterWindowMessage("Logger32 " & i)).ToArray()
    Private yourRadioWindow As IntPtr
    Private accepted As Integer
    Private richText As IntPtr

    <Runtime.InteropServices.DllImport("user32", EntryPoint:="RegisterWindowMessageA")>
    Private Shared Function RegisterWindowMessage(ByVal lpString As String) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", EntryPoint:="PostMessageA")>
    Private Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Boolean
    End Function

    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim index = Array.IndexOf(names, m.Msg)
        If index >= 0 Then
            Log.WriteLine("Logger32 {0}: WParam {1} LParam {2}", index + 1, m.WParam, m.LParam)
            Select Case m.WParam.ToInt32()
                Case 1 ' yourRadio asks to connect, giving its window
                    yourRadioWindow = m.LParam
                    If index < Refusals Then
                        PostMessage(yourRadioWindow, m.Msg, 0, IntPtr.Zero)
                    Else
                        accepted = m.Msg
                        PostMessage(yourRadioWindow, m.Msg, 0, New IntPtr(1))
                    End If
                Case 2 ' the text box that Logger32 writes ADIF records into
                    richText = m.LParam
                Case 3 ' asks for the text box that takes its text
                    PostMessage(yourRadioWindow, m.Msg, 3, TextBox1.Handle)
                Case 4 ' yourRadio is leaving
                    yourRadioLeft = True
            End Select
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>Carries out one command line: "99 N", "100 HZ", "105 N" or "text ADIF".</summary>
    Public Sub Command(line As String)
        Dim parts = line.Split(New Char() {" "c}, 2)
        Select Case parts(0)
            Case "99", "100", "105"
                PostMessage(yourRadioWindow, accepted, CInt(parts(0)), New IntPtr(CLng(parts(1))))
            Case "text"
                ' Same process: the control itself takes the text, as WM_SETTEXT would.
                Dim box = Control.FromHandle(richText)
                If box IsNot Nothing Then box.Text = parts(1)
        End Select
    End Sub
End Class

''' <summary>A text box that takes WM_SETTEXT as Windows' does; Mono's ignores it.</summary>
Public Class L32TextBox
    Inherits TextBox

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = 12 Then
            Text = Runtime.InteropServices.Marshal.PtrToStringAnsi(m.LParam)
            CType(FindForm(), frmLogger32).Log.WriteLine("WM_SETTEXT: " & Text)
        Else
            MyBase.WndProc(m)
        End If
    End Sub
End Class
