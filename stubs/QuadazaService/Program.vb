' Stand-in for the cash-flow web service: starts it on 127.0.0.1 at the port given on the
' command line and serves until the process is stopped.
Module Program

    Sub Main(args As String())
        Dim standIn As New WelmeviaTazrimStandIn(CInt(args(0)))
        standIn.Start()
        Console.WriteLine("Cash-flow service stand-in listening on http://127.0.0.1:" & args(0) & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
