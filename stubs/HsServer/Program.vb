' Stand-in for an HS3 server, started with the path of a house file (default: house.xml beside
' this program). It serves the house's devices and events on 127.0.0.1:10400 and its images on
' 127.0.0.1 (also as localhost) at the house's gWebSvrPort, until the process is stopped.

Module Program

    Sub Main(args As String())
        Dim housePath As String = If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "house.xml"))
        HsApplication.Start(housePath)
        Console.WriteLine("HS3 stand-in serving " & housePath & " on 127.0.0.1:" & HsApplication.HsPort)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
