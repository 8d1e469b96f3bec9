Option Explicit On

''' <summary>
''' State shared with Logger32 and the user32 calls that carry its registered messages.
''' </summary>
Module Module1
    Public L32Msg As Integer            ' the registered message Logger32 accepted, or the one being tried
    Public LParam As IntPtr             ' our window handle, sent with each connection request
    Public Logger32Handle As IntPtr
    Public Logger32TextBoxhWnd As IntPtr
    Public Connected As Boolean
    Public rejectRetry As Integer       ' Timer interval (ms) to try the next message name
    Public isLogger32There As Integer   ' Timer interval (ms) to poll for Logger32
    Public tBuffer As String            ' name of the registered message in use
    Public RadioInUse As String
    Public flagTRX1 As Boolean
    Public flagTRX2 As Boolean
    Public strFreq As String = ""
    Public strMode As String = ""
    Public posMode As Integer
    Public lenMode As Integer
    Public tempColor As Color

    ' ANSI entry points with ByVal strings: a Declare passes strings by reference, which Mono
    ' cannot marshal for FindWindow(vbNullString, ...).
    <DllImport("user32", EntryPoint:="RegisterWindowMessageA")>
    Public Function RegisterWindowMessage(ByVal lpString As String) As Integer
    End Function

    <DllImport("user32", EntryPoint:="FindWindowA")>
    Public Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    End Function

    <DllImport("user32", EntryPoint:="PostMessageA")>
    Public Function PostMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Boolean
    End Function

    <DllImport("user32", EntryPoint:="SendMessageA")>
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function

    <DllImport("user32", EntryPoint:="SendMessageA")>
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As IntPtr
    End Function

    ''' <summary>
    ''' Starts the polling for Logger32: Timer_Tick looks for its window every isLogger32There ms.
    ''' </summary>
    Public Sub connectToLogger32()
        frmMain.Timer.Interval = isLogger32There
        frmMain.Timer.Enabled = True
    End Sub
End Module
