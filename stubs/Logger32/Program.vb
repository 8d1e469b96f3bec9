Option Explicit On
''' <summary>
''' Logger32 stand-in: a plain replacement for the Windows logging program that yourRadio talks
''' to, so that yourRadio can be tried here. It shows its window, then runs yourRadio.exe in its
''' own process and thread (AppActivate on Mono finds only forms of its own process).
''' Usage: mono Logger32.exe [N], refusing the first N registered message names. Commands on
''' standard input, a line each: "99 N", "100 HZ", "105 N", "text ADIF".
''' </summary>
Module Program
    Sub Main(args As String())
        Dim logger As New frmLogger32()
        If args.Length > 0 Then logger.Refusals = CInt(args(0))
        logger.Show()
        Dim reader As New Threading.Thread(Sub()
                                               Dim line = Console.ReadLine()
                                               Do While line IsNot Nothing
                                                   Dim command = line
                                                   logger.BeginInvoke(Sub() logger.Command(command))
                                                   line = Console.ReadLine()
                                               Loop
                                           End Sub)
        reader.IsBackground = True
        reader.Start()
        AppDomain.CurrentDomain.ExecuteAssembly(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "yourRadio.exe"))
        ' yourRadio has closed; its exit notice may still be on its way.
        Dim until = Now.AddSeconds(2)
        Do While Not logger.yourRadioLeft AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module
