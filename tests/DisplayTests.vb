Option Explicit On

' The display and what its right-click menu does.
Public Class DisplayTests
    ''' <summary>
    ''' Win32 mouse message numbers, posted straight to a label's handle so the drag goes through
    ''' the label's own message handling.
    ''' </summary>
    Private Const WM_MOUSEMOVE = &H200
    Private Const WM_LBUTTONDOWN = &H201

    <Fact>
    Sub StartShowsTheSavedDisplay()
        Ui.Run(Sub()
                   ' Every setting is written before Ui.Start shows frmMain, because the test
                   ' expects the display to take them when it first appears.
                   My.Settings.TextFont = New Font("Arial", 20)
                   My.Settings.Forecolor = Color.Blue
                   My.Settings.Backcolor = Color.Yellow
                   My.Settings.Glassform = False
                   My.Settings.ShowInLine = False
                   My.Settings.Location = New Point(40, 30)
                   Dim main = Ui.Start()
                   ' With no Logger32 running and no radio reported, the name label is expected to
                   ' read "yourRadio".
                   Assert.Equal("yourRadio", main.Label4.Text)
                   Assert.Equal(20, main.Label4.Font.Size)
                   Assert.Equal(Color.Blue, main.Label4.ForeColor)
                   Assert.Equal(Color.Yellow, main.Label5.BackColor)
                   Assert.Equal(New Point(40, 30), main.Location)
                   ' With glass off, the display is still expected borderless and on top of other
                   ' windows.
                   Assert.Equal(FormBorderStyle.None, main.FormBorderStyle)
                   Assert.True(main.TopMost)
                   ' Both labels share one context menu, so a right-click on either gives the same
                   ' options.
                   Assert.Same(main.ContextMenuStrip1, main.Label4.ContextMenuStrip)
                   Assert.Same(main.ContextMenuStrip1, main.Label5.ContextMenuStrip)
                   ' Stacked: the frequency line under the name.
                   Assert.Equal(main.Label4.Height, main.Label5.Top)
                   ' Stacked, the form is exactly as tall as the two labels: heights of 33 and 33
                   ' give 66.
                   Assert.Equal(main.Label4.Height + main.Label5.Height, main.Height)
               End Sub)
    End Sub

    <Fact>
    Sub InLineLayoutPutsTheFrequencyBesideTheName()
        Ui.Run(Sub()
                   My.Settings.ShowInLine = True
                   Dim main = Ui.Start()
                   Assert.Equal(main.Label4.Top, main.Label5.Top)
                   ' In line, Label5 starts where Label4 ends, and the form is just the two widths
                   ' wide.
                   Assert.Equal(main.Label4.Width, main.Label5.Left)
                   Assert.Equal(main.Label4.Width + main.Label5.Width, main.Width)
                   ' ToolStripMenuItem3 toggles the in-line layout, so one click from in-line puts
                   ' Label5 back under Label4.
                   main.ToolStripMenuItem3.PerformClick()
                   Assert.Equal(main.Label4.Height, main.Label5.Top)
               End Sub)
    End Sub

    <Fact>
    Sub GlassModeHidesTheBackcolorAndGivesItBack()
        Ui.Run(Sub()
                   My.Settings.Backcolor = Color.Yellow
                   My.Settings.Glassform = True
                   Dim main = Ui.Start()
                   ' With glass on, the labels are expected to be Gray rather than the saved
                   ' Yellow.
                   Assert.Equal(Color.Gray, main.Label4.BackColor)
                   ' Turning glass off through its menu item gives both labels the saved Backcolor
                   ' again.
                   main.GlassFormToolStripMenuItem.PerformClick()
                   Assert.Equal(Color.Yellow, main.Label4.BackColor)
                   Assert.Equal(Color.Yellow, main.Label5.BackColor)
               End Sub)
    End Sub

    <Fact>
    Sub BackcolorPickedTurnsGlassOffAndIsSaved()
        Ui.Run(Sub()
                   My.Settings.Glassform = True
                   Dim main = Ui.Start()
                   ' The action is set up before the click, because the click opens ColorDialog1
                   ' modally and blocks until the timer-driven action closes it with OK.
                   Ui.WhenModal(Sub(dialog)
                                    main.ColorDialog1.Color = Color.Green
                                    dialog.DialogResult = DialogResult.OK
                                End Sub)
                   main.BackcolorToolStripMenuItem.PerformClick()
                   ' Picking a color unchecks glass, shows the color at once and writes it to
                   ' My.Settings.
                   Assert.False(main.GlassFormToolStripMenuItem.Checked)
                   Assert.Equal(Color.Green, main.Label5.BackColor)
                   Assert.Equal(Color.Green, My.Settings.Backcolor)
               End Sub)
    End Sub

    <Fact>
    Sub RadioNamesAreSavedAndTheOneInUseShown()
        Ui.Run(Sub()
                   Dim main = Ui.Start()
                   ' The flags are set after Start and mark radio 2 as the one in use, so Button1
                   ' should write TextBox2 into Label4.
                   flagTRX1 = False
                   flagTRX2 = True
                   main.SettingToolStripMenuItem.PerformClick()
                   ' frmSub's default instance is the window that the menu item opened.
                   Dim names = My.MyProject.Forms.frmSub
                   Assert.True(names.Visible)
                   names.TextBox1.Text = "IC-7300"
                   names.TextBox2.Text = "FT-991A"
                   names.Button1.PerformClick()
                   Assert.Equal("FT-991A", main.Label4.Text)
                   Assert.Equal("IC-7300", My.Settings.Radio1)
                   Assert.Equal("FT-991A", My.Settings.Radio2)
                   ' A new window shows what was saved.
                   Assert.Equal("IC-7300", My.MyProject.Forms.frmSub.TextBox1.Text)
                   ' flagTRX2 is a shared module field and Ui.Run resets only Connected and the
                   ' text box handle, so it is cleared here for later tests.
                   flagTRX2 = False
               End Sub)
    End Sub

    <Fact>
    Sub FrequencyOptionsClearEachOther()
        Ui.Run(Sub()
                   My.Settings.showFreq = True
                   My.Settings.ShowFreqMode = False
                   Dim main = Ui.Start()
                   ' strFreq and strMode are module fields, set directly because no Logger32 sends
                   ' a frequency in this test.
                   strFreq = "7074.0 kHz"
                   strMode = "FT8"
                   ' ToolStripMenuItem5 (frequency and mode) and ToolStripMenuItem2 (frequency
                   ' only) exclude each other: checking one unchecks the other and redraws Label5.
                   main.ToolStripMenuItem5.PerformClick()
                   Assert.False(main.ToolStripMenuItem2.Checked)
                   Assert.Equal("7074.0 kHz FT8", main.Label5.Text)
                   main.ToolStripMenuItem2.PerformClick()
                   Assert.False(main.ToolStripMenuItem5.Checked)
                   Assert.Equal("7074.0 kHz", main.Label5.Text)
                   ' A second click on item 2 unchecks it, so neither option is on and Label5 is
                   ' emptied.
                   main.ToolStripMenuItem2.PerformClick()
                   Assert.Equal("", main.Label5.Text)
               End Sub)
    End Sub

    <Fact>
    Sub FontAndForecolorFromTheDialogAreShown()
        Ui.Run(Sub()
                   Dim main = Ui.Start()
                   Ui.WhenModal(Sub(dialog)
                                    main.FontDialog2.Font = New Font("Arial", 16)
                                    main.FontDialog2.Color = Color.Red
                                    dialog.DialogResult = DialogResult.OK
                                End Sub)
                   ' ToolStripMenuItem1 opens FontDialog2, and the font and color chosen there go
                   ' to Label5.
                   main.ToolStripMenuItem1.PerformClick()
                   Assert.Equal(16, main.Label5.Font.Size)
                   Assert.Equal(Color.Red, main.Label5.ForeColor)
               End Sub)
    End Sub

    <Fact>
    Sub RadioControlPanelShowsOnceEnabled()
        Ui.Run(Sub()
                   Dim main = Ui.Start()
                   ' The panel item starts disabled and is enabled by hand here, as an accepted
                   ' connection does in ConnectsOnTheFirstNameAccepted.
                   Assert.False(main.ToolStripMenuItem6.Enabled)
                   main.ToolStripMenuItem6.Enabled = True
                   main.ToolStripMenuItem6.PerformClick()
                   Assert.True(My.MyProject.Forms.frmFreqList.Visible)
                   My.MyProject.Forms.frmFreqList.Close()
               End Sub)
    End Sub

    <Fact>
    Sub ClockTogglesAndIsRemembered()
        Ui.Run(Sub()
                   My.Settings.ShowClock = False
                   Dim main = Ui.Start()
                   main.ToolStripMenuItem7.PerformClick()
                   Dim clock = My.MyProject.Forms.frmClock
                   Assert.True(clock.Visible)
                   Assert.True(My.Settings.ShowClock)
                   Dim shown = clock.Label1.Text
                   Assert.Matches("^\d\d:\d\d:\d\d UTC$", shown)
                   ' Waiting for the text to change proves that Timer1 is ticking, not only that
                   ' Load filled the label; the default wait is 3000 ms.
                   Assert.True(Ui.WaitFor(Function() clock.Label1.Text <> shown))
                   main.ToolStripMenuItem7.PerformClick()
                   ' The second click hides the clock and clears the setting, so the choice holds
                   ' both ways.
                   Assert.False(clock.Visible)
                   Assert.False(My.Settings.ShowClock)
               End Sub)
    End Sub

    <Fact>
    Sub DraggingEitherLabelMovesTheDisplay()
        Ui.Run(Sub()
                   My.Settings.Location = New Point(100, 100)
                   Dim main = Ui.Start()
                   For Each label In {main.Label4, main.Label5}
                       Dim before = main.Location
                       ' LParam packs the client point as x + y*65536: 5 + 5*65536 is (5, 5) and
                       ' 25 + 15*65536 is (25, 15), a move of 20 right and 10 down.
                       PostMessage(label.Handle, WM_LBUTTONDOWN, 1, New IntPtr(5 + 5 * 65536))
                       PostMessage(label.Handle, WM_MOUSEMOVE, 1, New IntPtr(25 + 15 * 65536))
                       ' PostMessage only queues, so WaitFor pumps messages until the form moves;
                       ' before is taken again for each label.
                       Assert.True(Ui.WaitFor(Function() main.Location <> before))
                       Assert.Equal(New Point(before.X + 20, before.Y + 10), main.Location)
                       ' Each move is written at once to the Location setting.
                       Assert.Equal(main.Location, My.Settings.Location)
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub ExitSavesTheChoicesForTheNextRun()
        Ui.Run(Sub()
                   ' ShowClock on means frmClock opens together with the display.
                   My.Settings.ShowClock = True
                   Dim main = Ui.Start()
                   Assert.True(My.MyProject.Forms.frmClock.Visible)
                   main.Label4.Font = New Font("Arial", 18)
                   main.Label5.ForeColor = Color.Purple
                   ' Item 3 turns the in-line layout on, and after the reload it is checked again.
                   main.ToolStripMenuItem3.PerformClick()
                   main.ExitToolStripMenuItem.PerformClick()
                   ' Exit closes the display and every other form, including the clock.
                   Assert.True(main.IsDisposed)
                   Assert.Equal(0, Application.OpenForms.Count)
                   ' My.Application saves on shutdown; the next run reads the file anew.
                   My.Settings.Save()
                   ' Reload drops the in-memory values, so the next Start reads only what Save
                   ' wrote.
                   My.Settings.Reload()
                   main = Ui.Start()
                   Assert.Equal(18, main.Label4.Font.Size)
                   Assert.Equal(Color.Purple, main.Label5.ForeColor)
                   Assert.True(main.ToolStripMenuItem3.Checked)
                   Assert.True(My.MyProject.Forms.frmClock.Visible)
                   ' In-line layout and the clock are switched off again, so the tests that follow
                   ' start stacked and without a clock.
                   My.Settings.ShowInLine = False
                   My.Settings.ShowClock = False
                   My.MyProject.Forms.frmClock.Close()
               End Sub)
    End Sub
End Class
