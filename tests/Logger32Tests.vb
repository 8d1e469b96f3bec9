Option Explicit On

' Logger32's stand-in and yourRadio in one process, as the stand-in runs them, talking through
' real messages. Each waits out the 5 s poll.
Public Class Logger32Tests
    ''' <summary>
    ''' frmLogger32 writes a line to received for each registered message it gets, which lets tests
    ''' check the names, WParams and handles that arrived.
    ''' </summary>
    Private ReadOnly received As New IO.StringWriter()
    Private logger As frmLogger32

    ''' <summary>Shows Logger32's window, then starts yourRadio.</summary>
    Private Function StartBoth(refusals As Integer) As frmMain
        ' Refusals is how many names, counting from "Logger32 1", are answered with LParam 0: with
        ' 2, names 1 and 2 are refused and name 3 is accepted.
        logger = New frmLogger32 With {.Refusals = refusals, .Log = received}
        ' Logger32's window is shown first, so it is already there when yourRadio polls for it.
        logger.Show()
        Return Ui.Start()
    End Function

    Private Function Connect(Optional refusals As Integer = 0) As frmMain
        Dim main = StartBoth(refusals)
        ' Connecting ends once yourRadio holds the handle of logger's TextBox1, which is sent back
        ' in answer to WParam 3; 8000 ms allows for the 5 s poll.
        Assert.True(Ui.WaitFor(Function() Logger32TextBoxhWnd = logger.TextBox1.Handle, 8000))
        Return main
    End Function

    Private Sub Send(command As String)
        ' For 99, 100 and 105, Command posts to yourRadio, and the 200 ms pump lets frmMain handle
        ' the message before the test checks.
        logger.Command(command)
        Ui.Pump(200)
    End Sub

    <Fact>
    Sub ConnectsOnTheFirstNameAccepted()
        Ui.Run(Sub()
                   Dim main = Connect(2)
                   ' With two refusals, the third name is the first one accepted.
                   Assert.Equal("Connected to Logger32 using RegisteredWindowsMessage: Logger32 3", main.Label2.Text)
                   Assert.True(main.ToolStripMenuItem6.Enabled)
                   Dim log = received.ToString()
                   ' Name 2 was still tried with WParam 1 and frmMain's handle, so each refusal
                   ' leads on to the next name.
                   Assert.Contains("Logger32 2: WParam 1 LParam " & main.Handle.ToString(), log)
                   ' Once accepted, frmMain sends WParam 2 on that name with RichTextBox1's
                   ' handle, the box that the "text" command fills.
                   Assert.Contains("Logger32 3: WParam 2 LParam " & main.RichTextBox1.Handle.ToString(), log)
               End Sub)
    End Sub

    <Fact>
    Sub FiveRefusalsEndInAMessageAndNoExitNotice()
        Ui.Run(Sub()
                   Dim main = StartBoth(5)
                   Dim caption As String = Nothing
                   ' The action is set up before the poll runs out, so it can read the message box
                   ' caption and close it.
                   Ui.WhenModal(Sub(box)
                                    caption = box.Text
                                    box.Close()
                                End Sub)
                   Assert.True(Ui.WaitFor(Function() caption IsNot Nothing, 8000))
                   Assert.Equal("Too busy", caption)
                   Assert.Contains("Logger32 5: WParam 1", received.ToString())
                   ' With every name refused, the radio control panel stays disabled.
                   Assert.False(main.ToolStripMenuItem6.Enabled)
                   main.Close()
                   Ui.Pump(200)
                   ' No name was accepted, so closing yourRadio sends no WParam 4 leave notice.
                   Assert.DoesNotContain("WParam 4", received.ToString())
               End Sub)
    End Sub

    <Fact>
    Sub RadioInUseShowsItsName()
        Ui.Run(Sub()
                   Dim main = Connect()
                   ' "99 2" arrives as WParam 99 with LParam 2, the radio number, and Label4 then
                   ' shows that radio's name from frmSub.
                   Send("99 2")
                   Assert.Equal(My.MyProject.Forms.frmSub.TextBox2.Text, main.Label4.Text)
                   Send("99 1")
                   Assert.Equal(My.MyProject.Forms.frmSub.TextBox1.Text, main.Label4.Text)
                   Assert.True(flagTRX1)
               End Sub)
    End Sub

    <Fact>
    Sub FrequencyIsShownAsTheOptionsSay()
        Ui.Run(Sub()
                   Dim main = Connect()
                   Send("text <MODE:3>SSB")
                   main.ToolStripMenuItem2.Checked = False
                   main.ToolStripMenuItem5.Checked = True
                   ' 14074000 Hz is shown as 14074.0 kHz, a thousandth with one decimal, followed
                   ' by the mode read from the ADIF text.
                   Send("100 14074000")
                   Assert.Equal("14074.0 kHz SSB", main.Label5.Text)
                   Assert.Equal("14074.0 kHz SSB", My.MyProject.Forms.frmFreqList.Label3.Text)
                   main.ToolStripMenuItem2.Checked = True
                   main.ToolStripMenuItem5.Checked = False
                   Send("100 7074000")
                   Assert.Equal("7074.0 kHz", main.Label5.Text)
                   main.ToolStripMenuItem2.Checked = False
                   Send("100 3573000")
                   ' With both options off, Label5 stays empty even though a frequency arrived.
                   Assert.Equal("", main.Label5.Text)
               End Sub)
    End Sub

    <Fact>
    Sub ModeIsReadFromTheAdifRecord()
        Ui.Run(Sub()
                   Dim main = Connect()
                   main.ToolStripMenuItem2.Checked = False
                   main.ToolStripMenuItem5.Checked = True
                   Send("100 14074000")
                   ' ADIF fields are written as <NAME:length>value, so <MODE:3> takes SSB, and the
                   ' CALL field before it doesn't change the mode.
                   Send("text <CALL:4>K1ABC <MODE:3>SSB")
                   Assert.Equal("14074.0 kHz SSB", main.Label5.Text)
                   Send("text <MODE:4>MFSK <APP_RADIO_MODE:2>CW")
                   ' APP_RADIO_MODE is expected to win over MODE, so MFSK gives way to CW.
                   Assert.Equal("14074.0 kHz CW", main.Label5.Text)
                   Send("text <MODE:4>MFSK <APP_JTDX_MODE:3>FT8")
                   ' APP_JTDX_MODE also wins over MODE.
                   Assert.Equal("14074.0 kHz FT8", main.Label5.Text)
               End Sub)
    End Sub

    <Fact>
    Sub Message105IsReported()
        Ui.Run(Sub()
                   Dim main = Connect()
                   Send("105 1")
                   Assert.Equal("Received message 105", main.Label3.Text)
               End Sub)
    End Sub

    <Fact>
    Sub SendReplacesLogger32sTextOnlyWithTextAndAHandle()
        Ui.Run(Sub()
                   ' StartBoth is used rather than Connect, so the first click comes before any
                   ' text box handle is known.
                   Dim main = StartBoth(0)
                   main.sndText.Text = "too early"
                   ' Nothing is sent before the handle is known; the log check at the end confirms
                   ' that "too early" never reached Logger32.
                   main.Command1.PerformClick()
                   Assert.True(Ui.WaitFor(Function() Logger32TextBoxhWnd <> IntPtr.Zero, 8000))
                   main.sndText.Text = "CQ DX"
                   main.Command1.PerformClick()
                   Assert.True(Ui.WaitFor(Function() logger.TextBox1.Text = "CQ DX"))
                   main.sndText.Text = ""
                   ' An empty text is not sent, so the box keeps "CQ DX".
                   main.Command1.PerformClick()
                   Ui.Pump(300)
                   Assert.Equal("CQ DX", logger.TextBox1.Text)
                   Assert.DoesNotContain("too early", received.ToString())
               End Sub)
    End Sub

    <Fact>
    Sub ButtonsPostTheirMessagesToLogger32()
        Ui.Run(Sub()
                   Dim main = Connect()
                   main.Command2.PerformClick()
                   main.Command5.PerformClick()
                   main.Command3.PerformClick()
                   main.Command4.PerformClick()
                   Ui.Pump(300)
                   Dim log = received.ToString()
                   ' Contains ignores order, and six messages come from four clicks, so only the
                   ' presence of each WParam and LParam pair on name 1 is checked.
                   For Each sent In {"25 LParam 1", "26 LParam 1", "25 LParam 0", "26 LParam 0", "12 LParam 0", "11 LParam 0"}
                       Assert.Contains("Logger32 1: WParam " & sent, log)
                   Next
                   ' Once Logger32 has closed there is no window to bring forward; no click fails.
                   logger.Close()
                   Ui.Pump(200)
                   For Each button In {main.Command1, main.Command2, main.Command3, main.Command4, main.Command5}
                       ' The test passes if none of these clicks throws once Logger32 has gone.
                       button.PerformClick()
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub ClosingTellsLogger32()
        Ui.Run(Sub()
                   Dim main = Connect()
                   main.Close()
                   Assert.True(Ui.WaitFor(Function() logger.yourRadioLeft))
                   ' Closing frmMain posts WParam 4 with LParam 0 on the accepted name, which sets
                   ' yourRadioLeft.
                   Assert.Contains("Logger32 1: WParam 4 LParam 0", received.ToString())
               End Sub)
    End Sub

    <Fact>
    Sub ExitingTheProgramSavesEverySetting()
        ' yourRadio.exe in a process of its own, as users run it, with no settings saved yet. It
        ' connects to this Logger32, which closes its window.
        Ui.Run(Sub()
                   ' A new temporary folder as XDG_DATA_HOME gives the child process an empty
                   ' settings location, so any user.config below it comes from this run.
                   Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
                   ' UseShellExecute must be False for EnvironmentVariables to reach the new
                   ' process.
                   Dim start As New ProcessStartInfo("mono", "yourRadio.exe") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
                   start.EnvironmentVariables("XDG_DATA_HOME") = folder
                   logger = New frmLogger32 With {.Log = received}
                   logger.Show()
                   Using program = Process.Start(start)
                       ' WParam 3 in the log means yourRadio has asked for the text box, the last
                       ' step of connecting.
                       Assert.True(Ui.WaitFor(Function() received.ToString().Contains("WParam 3"), 8000))
                       ' yourRadio's window handle is read from its connect request, which carries
                       ' WParam 1 with the handle as LParam.
                       Dim window = Text.RegularExpressions.Regex.Match(received.ToString(), "WParam 1 LParam (\d+)").Groups(1).Value
                       ' WM_CLOSE closes the window as a user would, so the program shuts down and
                       ' saves its settings.
                       PostMessage(New IntPtr(CLng(window)), &H10, 0, IntPtr.Zero) ' WM_CLOSE
                       Assert.True(Ui.WaitFor(Function() program.HasExited AndAlso logger.yourRadioLeft, 5000))
                   End Using
                   ' Single also asserts that exactly one user.config was written.
                   Dim saved = IO.File.ReadAllText(IO.Directory.GetFiles(folder, "user.config", IO.SearchOption.AllDirectories).Single())
                   IO.Directory.Delete(folder, True)
                   ' Settings left at their defaults too: a white background, the radio names.
                   Assert.Contains("<value>White</value>", saved)
                   ' Finding default values shows that settings the run never changed are still
                   ' written out as values.
                   Assert.Contains("<value>Radio 1</value>", saved)
               End Sub)
    End Sub
End Class
