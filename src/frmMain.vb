' Acts as a small display and control panel for another program: it finds that program's window by
' title, connects through a registered window message, shows which of two radios it reports as
' active with its frequency and mode, and posts command codes back to it. Load fills the controls
' from My.Settings and starts the connection. Timer_Tick finds the peer window and offers one
' registered message name after another, and WndProc handles the replies and later reports; all
' three share Logger32Handle, L32Msg and Connected. Mode text arrives in RichTextBox1 and is
' parsed into strMode, WndProc sets strFreq, and ShowMode and the menu handlers combine the two in
' Label5, which is laid out stacked under or beside Label4, with both labels acting as drag
' handles for the form.
Option Explicit On
Public Class frmMain
    ''' <summary>
    ''' Cursor position inside the label at the last left-button press; Label4 and Label5 both write
    ''' it, and their MouseMove handlers subtract it to drag the form.
    ''' </summary>
    Private mousePoint As Point

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Only the registered message held in L32Msg is decoded, with WParam as a code and LParam
        ' as its argument; every message, handled or not, still reaches MyBase.WndProc at the end
        ' so the form keeps its normal behavior.
        If m.Msg = L32Msg Then
            Select Case m.WParam
                Case 0 ' Reply from Logger32
                    Label2.Text = Label2.Text & vbCrLf & "Logger32 replied with " & m.LParam.ToString()
                    ' An LParam of 0 rejects the message name just offered; Timer is restarted at
                    ' the rejectRetry interval so Timer_Tick takes its retry branch and offers the
                    ' next name.
                    If m.LParam = 0 Then
                        Connected = False
                        Timer.Interval = rejectRetry
                        Timer.Enabled = True
                    Else
                        ' On acceptance, code 2 hands the peer RichTextBox1's handle and code 3 is
                        ' posted with 0; case 3 below stores the control handle that Command1
                        ' needs before it can send text.
                        Connected = True
                        Label2.Text = "Connected to Logger32 using RegisteredWindowsMessage: " & tBuffer
                        ToolStripMenuItem6.Enabled = True
                        PostMessage(Logger32Handle, L32Msg, 2, RichTextBox1.Handle)
                        PostMessage(Logger32Handle, L32Msg, 3, 0)
                    End If
                Case 1 ' Reply from Logger32
                Case 3 ' Logger32 is sending handle of Logger32 clipboard viewer comtrol
                    Logger32TextBoxhWnd = m.LParam
                Case 99 ' assume control of radio
                    ' LParam 1 or 2 picks which radio name from frmSub is shown in Label4 and sets
                    ' the matching flag; any other value only changes RadioInUse.
                    RadioInUse = "Radio-" & m.LParam.ToString()
                    If m.LParam.ToString() = "1" Then
                        flagTRX1 = True
                        flagTRX2 = False
                        Label4.Text = frmSub.TextBox1.Text
                    ElseIf m.LParam.ToString() = "2" Then
                        flagTRX1 = False
                        flagTRX2 = True
                        Label4.Text = frmSub.TextBox2.Text
                    End If
                Case 100 ' assume frequency displayed in Logger32
                    ' LParam is divided by 1000 and given one decimal: 14074000 becomes "14074.0
                    ' kHz", and 500 becomes ".5 kHz" because "#" prints no leading zero. Unlike
                    ' ShowMode, this case clears Label5 when neither display option is checked.
                    strFreq = Format(m.LParam.ToInt64() / 1000, "#.0") & " kHz"
                    frmFreqList.Label3.Text = strFreq & " " & strMode
                    If ToolStripMenuItem2.Checked Then
                        Label5.Text = strFreq
                    ElseIf ToolStripMenuItem5.Checked Then
                        Label5.Text = strFreq & " " & strMode
                    Else
                        Label5.Text = ""
                    End If
                Case 101 ' there is activity in the RichTextBox1
                Case 105 ' message from Logger32
                    Label3.Text = "Received message 105"
            End Select
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub Command1_Click(eventSender As Object, eventArgs As EventArgs) Handles Command1.Click
        Dim sndData As String
        sndData = sndText.Text
        ' Text goes out only when the box is not empty and a control handle has arrived as code 3;
        ' SendMessage passes the string as the last argument and waits until that control has
        ' processed it.
        If Len(sndData) > 0 And Logger32TextBoxhWnd <> 0 Then
            SendMessage(Logger32TextBoxhWnd, 12, 0, sndData)
        End If
        ActivateLogger32()
    End Sub


    Private Sub Command2_Click(eventSender As Object, eventArgs As EventArgs) Handles Command2.Click
        ' Command2 and Command5 post the same codes 25 and 26 and differ only in LParam, 1 versus
        ' 0; each command button then brings the peer window forward.
        PostMessage(Logger32Handle, L32Msg, 25, 1)
        PostMessage(Logger32Handle, L32Msg, 26, 1)
        ActivateLogger32()
    End Sub


    Private Sub Command3_Click(eventSender As Object, eventArgs As EventArgs) Handles Command3.Click
        PostMessage(Logger32Handle, L32Msg, 12, 0)
        ActivateLogger32()
    End Sub

    Private Sub Command4_Click(eventSender As Object, eventArgs As EventArgs) Handles Command4.Click
        PostMessage(Logger32Handle, L32Msg, 11, 0)
        ActivateLogger32()
    End Sub

    Private Sub Command5_Click(eventSender As Object, eventArgs As EventArgs) Handles Command5.Click
        PostMessage(Logger32Handle, L32Msg, 25, 0)
        PostMessage(Logger32Handle, L32Msg, 26, 0)
        ActivateLogger32()
    End Sub

    ' AppActivate raises an error if no window titled "Logger32" exists: Logger32 has closed or
    ' has not started, and there is nothing to bring forward.
    Private Sub ActivateLogger32()
        Try
            AppActivate("Logger32")
        Catch ex As ArgumentException
        End Try
    End Sub

    Private Sub frmMain_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' This form's own window handle, posted as the argument of code 1 by Timer_Tick so the
        ' peer can address its replies to this window.
        LParam = Me.Handle
        Timer.Enabled = False
        ' Timer_Tick tells its two jobs apart by Interval alone: isLogger32There (5000 ms) means
        ' polling for the peer window, rejectRetry (200 ms) means retrying after a rejected
        ' message name.
        rejectRetry = 200
        isLogger32There = 5000
        connectToLogger32()

        ' set width & height
        Me.Width = Label4.Width
        Me.Height = Label4.Height
        ' set the initial parameters
        Label4.Font = My.Settings.TextFont
        Label4.ForeColor = My.Settings.Forecolor
        Label4.BackColor = My.Settings.Backcolor
        ' Label5 takes Label4's background here and in every handler that changes it, so the two
        ' labels always share one background.
        Label5.BackColor = Label4.BackColor
        GlassFormToolStripMenuItem.Checked = My.Settings.Glassform
        ' Glass mode shows gray instead of the saved background, which stays in My.Settings so
        ' unchecking glass mode can restore it.
        If GlassFormToolStripMenuItem.Checked Then
            Label4.BackColor = Color.Gray
            Label5.BackColor = Label4.BackColor
        Else
            Label4.BackColor = My.Settings.Backcolor
            Label5.BackColor = Label4.BackColor
        End If
        frmSub.TextBox1.Text = My.Settings.Radio1
        frmSub.TextBox2.Text = My.Settings.Radio2
        Label5.Font = My.Settings.freqFont
        Label5.ForeColor = My.Settings.freqForecolor
        ToolStripMenuItem2.Checked = My.Settings.showFreq
        ToolStripMenuItem3.Checked = My.Settings.ShowInLine
        ToolStripMenuItem5.Checked = My.Settings.ShowFreqMode

        ' set width & height for freq label
        If ToolStripMenuItem3.Checked = False Then
            Label5.Top = Label4.Height
            If Label4.Width > Label5.Width Then
                Label4.Left = 0
                Label5.Left = Label4.Width / 2 - Label5.Width / 2
                Me.Width = Label4.Width
            Else
                Label4.Left = Label5.Width / 2 - Label4.Width / 2
                Label5.Left = 0
                Me.Width = Label5.Width
            End If
            Me.Height = Label4.Height + Label5.Height
        Else
            ' Inline layout: Label5 to the right of Label4, the form as wide as both together and
            ' as tall as the taller one.
            Label5.Top = Label4.Top
            Label5.Left = Label4.Width
            Me.Width = Label4.Width + Label5.Width
            If Label5.Height > Label4.Height Then
                Me.Height = Label5.Height
            Else
                Me.Height = Label4.Height
            End If
        End If
        ToolStripMenuItem7.Checked = My.Settings.ShowClock
        If ToolStripMenuItem7.Checked Then frmClock.Show()
    End Sub

    Private Sub frmMain_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed
        If Connected Then
            ' SendMessage, unlike the PostMessage calls elsewhere, waits until the peer has
            ' handled code 4, so the notice is processed before the form goes away.
            SendMessage(Logger32Handle, L32Msg, 4, 0) ' Tell Logger32 you are no longer participating
        End If
        ' save the intial parameters
        My.Settings.TextFont = Label4.Font
        My.Settings.Forecolor = Label4.ForeColor
        My.Settings.Glassform = GlassFormToolStripMenuItem.Checked
        My.Settings.freqFont = Label5.Font
        My.Settings.freqForecolor = Label5.ForeColor
        My.Settings.showFreq = ToolStripMenuItem2.Checked
        My.Settings.ShowInLine = ToolStripMenuItem3.Checked
        My.Settings.ShowFreqMode = ToolStripMenuItem5.Checked
        frmSub.Close()
        frmFreqList.Close()
    End Sub

    Private Sub RichTextBox1_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles RichTextBox1.TextChanged
        Dim tagPos As Integer
        If RichTextBox1.Text <> "" Then
            ' Moves the caret to the end of the text. The whole accumulated text is searched each
            ' time, and InStr gives the 1-based position of the first match or 0, so the earliest
            ' occurrence of a tag wins.
            RichTextBox1.SelectionStart = Len(RichTextBox1.Text)
            ' Tags are tried in order: the APP_RADIO_MODE tag, then two fixed tags carrying FT4 or
            ' FT8, then the MODE tag.
            tagPos = InStr(RichTextBox1.Text, "<APP_RADIO_MODE:")
            If tagPos Then
                posMode = InStr(RichTextBox1.Text, "<APP_RADIO_MODE:")
                ' The length is the single character after the colon and the value starts two
                ' characters later, past the ">". "<APP_RADIO_MODE:" is 16 characters, so for
                ' "<APP_RADIO_MODE:3>USB" the digit is at posMode + 16 and "USB" starts at posMode
                ' + 18. A non-digit there makes Val return 0 and strMode empty.
                lenMode = Val(Mid(RichTextBox1.Text, posMode + 16, 1))
                strMode = Mid(RichTextBox1.Text, posMode + 18, lenMode)
                ShowMode()
            Else
                tagPos = InStr(RichTextBox1.Text, "<APP_JTDX_MODE:3>FT4")
                If tagPos Then
                    strMode = "FT4"
                    ShowMode()
                Else
                    tagPos = InStr(RichTextBox1.Text, "<APP_JTDX_MODE:3>FT8")
                    If tagPos Then
                        strMode = "FT8"
                        ShowMode()
                    Else
                        tagPos = InStr(RichTextBox1.Text, "<MODE:")
                        If tagPos Then
                            posMode = InStr(RichTextBox1.Text, "<MODE:")
                            ' Same layout with the 6-character "<MODE:" prefix: for "<MODE:3>SSB"
                            ' the length digit is at posMode + 6 and "SSB" starts at posMode + 8.
                            lenMode = Val(Mid(RichTextBox1.Text, posMode + 6, 1))
                            strMode = Mid(RichTextBox1.Text, posMode + 8, lenMode)
                            ShowMode()
                        Else
                            tagPos = InStr(RichTextBox1.Text, "<APP_RADIO_MODE:")
                            If tagPos Then
                                posMode = InStr(RichTextBox1.Text, "<APP_RADIO_MODE:")
                                lenMode = Val(Mid(RichTextBox1.Text, posMode + 16, 1))
                                strMode = Mid(RichTextBox1.Text, posMode + 18, lenMode)
                                ShowMode()
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ShowMode()
        ' ToolStripMenuItem2 shows the frequency alone and ToolStripMenuItem5 frequency and mode;
        ' their click handlers keep them mutually exclusive, and with neither checked Label5 is
        ' left as it was.
        If ToolStripMenuItem2.Checked Then
            Label5.Text = strFreq
        ElseIf ToolStripMenuItem5.Checked Then
            Label5.Text = strFreq & " " & strMode
        End If
    End Sub

    Private Sub Timer_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer.Tick
        ' Polling branch: repeats every tick until FindWindow returns a window with that title,
        ' then registers the first message name, keeps it in tBuffer for the connection label, and
        ' posts code 1 with this form's handle as the request; the reply arrives in WndProc case
        ' 0.
        If Timer.Interval = isLogger32There Then
            Logger32Handle = FindWindow(vbNullString, "Logger32")
            If Logger32Handle = 0 Then
                Exit Sub
            Else
                Timer.Enabled = False
                L32Msg = RegisterWindowMessage("Logger32 1")
                tBuffer = "Logger32 1"
                PostMessage(Logger32Handle, L32Msg, 1, LParam)
            End If
        Else
            ' Retry branch: RegisterWindowMessage returns the same id for the same string, so
            ' comparing L32Msg against each name finds the one just rejected, and the next of the
            ' five is offered. After the fifth is rejected the user is told and nothing more is
            ' tried.
            If L32Msg = RegisterWindowMessage("Logger32 1") Then
                tBuffer = "Logger32 2"
                L32Msg = RegisterWindowMessage("Logger32 2")
                PostMessage(Logger32Handle, L32Msg, 1, LParam)
                Label2.Text = "Attempting connection with Logger32 2"
            ElseIf L32Msg = RegisterWindowMessage("Logger32 2") Then
                tBuffer = "Logger32 3"
                L32Msg = RegisterWindowMessage("Logger32 3")
                PostMessage(Logger32Handle, L32Msg, 1, LParam)
                Label2.Text = "Attempting connection with Logger32 3"
            ElseIf L32Msg = RegisterWindowMessage("Logger32 3") Then
                tBuffer = "Logger32 4"
                L32Msg = RegisterWindowMessage("Logger32 4")
                PostMessage(Logger32Handle, L32Msg, 1, LParam)
                Label2.Text = "Attempting connection with Logger32 4"
            ElseIf L32Msg = RegisterWindowMessage("Logger32 4") Then
                tBuffer = "Logger32 5"
                L32Msg = RegisterWindowMessage("Logger32 5")
                PostMessage(Logger32Handle, L32Msg, 1, LParam)
                Label2.Text = "Attempting connection with Logger32 5"
            ElseIf L32Msg = RegisterWindowMessage("Logger32 5") Then
                Timer.Enabled = False
                MsgBox("Unable to connect to Logger32.  I tried 5 different registered messages and all were rejected", vbOKOnly, "Too busy")
            End If
            ' The timer stops after each retry, and only another rejection in WndProc case 0
            ' restarts it, so names advance once per reply rather than once per tick.
            Timer.Enabled = False
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
        ' frmClock is closed here, while FormClosed closes frmSub and frmFreqList.
        frmClock.Close()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    ''' <summary>
    ''' Repeats the layout from frmMain_Load whenever Label4's size changes, so the form keeps
    ''' fitting both labels.
    ''' </summary>
    Private Sub Label4_SizeChanged(sender As Object, e As EventArgs) Handles Label4.SizeChanged
        ' set width & height
        If ToolStripMenuItem3.Checked = False Then
            Label5.Top = Label4.Height
            If Label4.Width > Label5.Width Then
                Label4.Left = 0
                Label5.Left = Label4.Width / 2 - Label5.Width / 2
                Me.Width = Label4.Width
            Else
                Label4.Left = Label5.Width / 2 - Label4.Width / 2
                Label5.Left = 0
                Me.Width = Label5.Width
            End If
            Me.Height = Label4.Height + Label5.Height
        Else
            Label5.Top = Label4.Top
            Label5.Left = Label4.Width
            Me.Width = Label4.Width + Label5.Width
            If Label4.Height > Label5.Height Then
                Me.Height = Label4.Height
            Else
                Me.Height = Label5.Height
            End If
        End If
    End Sub

    Private Sub TextFontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextFontToolStripMenuItem.Click
        ' set colors & font for frmMain
        FontDialog1.Font = Label4.Font
        FontDialog1.Color = Label4.ForeColor
        FontDialog1.ShowColor = True
        ' Cancel leaves Label4 as it was; the dialog opens preloaded with the current font and
        ' color.
        If (FontDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
            Me.Label4.Font = FontDialog1.Font
            Me.Label4.ForeColor = FontDialog1.Color
        End If
    End Sub

    Private Sub BackcolorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackcolorToolStripMenuItem.Click
        ' Glass mode is switched off before the dialog opens, even if the dialog is then
        ' cancelled. A chosen color is stored in My.Settings at once, which is what unchecking
        ' glass mode restores.
        If GlassFormToolStripMenuItem.Checked Then GlassFormToolStripMenuItem.Checked = False
        ColorDialog1.Color = Label4.BackColor
        If (ColorDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
            Label4.BackColor = ColorDialog1.Color
            Label5.BackColor = Label4.BackColor
            tempColor = ColorDialog1.Color
            My.Settings.Backcolor = ColorDialog1.Color
        End If
    End Sub

    Private Sub GlassFormToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GlassFormToolStripMenuItem.Click
        ' Reads Checked as it stands when the click handler runs; turning glass off restores the
        ' saved My.Settings.Backcolor.
        If GlassFormToolStripMenuItem.Checked Then
            Label4.BackColor = Color.Gray
            Label5.BackColor = Label4.BackColor
        Else
            Label4.BackColor = My.Settings.Backcolor
            Label5.BackColor = Label4.BackColor
        End If
    End Sub

    Private Sub Label4_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Label4_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Moves the form by the cursor's travel since the press: pressed at (10,5) and now at
            ' (15,8) shifts it by (5,3). e is relative to the label, which moves with the form, so
            ' the offset stays consistent from one move to the next.
            Location = New Point(Me.Location.X + e.X - mousePoint.X, Me.Location.Y + e.Y - mousePoint.Y)
        End If
    End Sub

    Private Sub SettingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingToolStripMenuItem.Click
        frmSub.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' set colors & font for frmMain
        FontDialog2.Font = Label5.Font
        FontDialog2.Color = Label5.ForeColor
        FontDialog2.ShowColor = True
        If (FontDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
            Me.Label5.Font = FontDialog2.Font
            Me.Label5.ForeColor = FontDialog2.Color
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' Checking frequency-only unchecks frequency-and-mode; unchecking it clears Label5.
        If ToolStripMenuItem2.Checked Then
            ToolStripMenuItem5.Checked = False
            Label5.Text = strFreq
        Else
            Label5.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same layout as Label4_SizeChanged, run when Label5's size changes.
    ''' </summary>
    Private Sub Label5_SizeChanged(sender As Object, e As EventArgs) Handles Label5.SizeChanged
        ' set width & height
        If ToolStripMenuItem3.Checked = False Then
            If Label5.Width > Label4.Width Then
                Label4.Left = Label5.Width / 2 - Label4.Width / 2
                Label5.Left = 0
                Me.Width = Label5.Width
            Else
                Label4.Left = 0
                Label5.Left = Label4.Width / 2 - Label5.Width / 2
                Me.Width = Label4.Width
            End If
            Me.Height = Label4.Height + Label5.Height
        Else
            Label5.Top = Label4.Top
            Label5.Left = Label4.Width
            Me.Width = Label4.Width + Label5.Width
            If Label5.Height > Label4.Height Then
                Me.Height = Label5.Height
            Else
                Me.Height = Label4.Height
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' set width & height for freq label
        If ToolStripMenuItem3.Checked = False Then
            Label5.Top = Label4.Height
            If Label5.Width > Label4.Width Then
                Label4.Left = Label5.Width / 2 - Label4.Width / 2
                Label5.Left = 0
                Me.Width = Label5.Width
            Else
                Label4.Left = 0
                Label5.Left = Label4.Width / 2 - Label5.Width / 2
                Me.Width = Label4.Width
            End If
            Me.Height = Label4.Height + Label5.Height
        Else
            ' Label4 returns to the left edge because the stacked layout may have centered it.
            Label4.Left = 0
            Label5.Top = Label4.Top
            Label5.Left = Label4.Width
            Me.Width = Label4.Width + Label5.Width
            If Label5.Height > Label4.Height Then
                Me.Height = Label5.Height
            Else
                Me.Height = Label4.Height
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        If ToolStripMenuItem5.Checked Then
            ToolStripMenuItem2.Checked = False
            Label5.Text = strFreq & " " & strMode
        Else
            Label5.Text = ""
        End If
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        ' WndProc enables this item when a connection is accepted; frmFreqList.Label3 is kept
        ' current by frequency reports.
        frmFreqList.Show()
    End Sub

    Private Sub Label5_MouseDown(sender As Object, e As MouseEventArgs) Handles Label5.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Label5_MouseMove(sender As Object, e As MouseEventArgs) Handles Label5.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Location = New Point(Me.Location.X + e.X - mousePoint.X, Me.Location.Y + e.Y - mousePoint.Y)
        End If
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        If ToolStripMenuItem7.Checked Then
            frmClock.Show()
        Else
            frmClock.Close()
        End If
        ' Stored at once rather than in FormClosed.
        My.Settings.ShowClock = ToolStripMenuItem7.Checked
    End Sub
End Class
