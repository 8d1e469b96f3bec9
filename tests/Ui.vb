Option Explicit On

''' <summary>
''' Runs each test on one thread, as the program runs on its one UI thread: Mono hands X events
''' to the thread that made the window.
''' </summary>
Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    Sub Run(body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each item In work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             ' Each test ends as the program does, and with Logger32 gone, so the
                             ' next one starts anew.
                             If My.MyProject.Forms.frmMain.Visible Then My.MyProject.Forms.frmMain.Close()
                             For Each open In Application.OpenForms.Cast(Of Form)().ToList()
                                 open.Close()
                             Next
                             Connected = False
                             Logger32TextBoxhWnd = IntPtr.Zero
                             Pump(100)
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Processes window messages until the condition holds or the time runs out.</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 3000) As Boolean
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        Loop While DateTime.Now < until
        Return condition()
    End Function

    Sub Pump(milliseconds As Integer)
        WaitFor(Function() False, milliseconds)
    End Sub

    ''' <summary>Starts yourRadio as My.Application does: its main form, frmMain's default instance.</summary>
    Function Start() As frmMain
        Dim main = My.MyProject.Forms.frmMain
        main.Show()
        Pump(100)
        Return main
    End Function

    ''' <summary>Acts on the next modal window (a dialog or message box) once it is open.</summary>
    Sub WhenModal(act As Action(Of Form))
        Dim poll As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  For Each open As Form In Application.OpenForms
                                      If open.Modal Then
                                          poll.Stop()
                                          act(open)
                                          Return
                                      End If
                                  Next
                              End Sub
        poll.Start()
    End Sub
End Module
