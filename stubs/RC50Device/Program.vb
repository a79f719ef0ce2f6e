' Starts the RC50 device stand-in: RC50Device.exe [port]. The port defaults to 8888, the
' ZaldedorTCPPort of the application database (src/RC50Utility.sql).
Module Program
    Sub Main(ByVal xArgs As String())
        Dim xServer As New DeviceServer
        Dim xPort As Integer = xServer.Start(If(xArgs.Length > 0, CInt(xArgs(0)), 8888))
        Console.WriteLine("RC50 device stand-in listening on 127.0.0.1:" & xPort)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
