Imports System.Net.Sockets

' Starts the server with the README's start command on a free port, stops it after the tests,
' and puts the shipped data file back as it was.
Public Class ServerFixture
    Implements IDisposable

    Public ReadOnly DataFile As String
    Public ReadOnly Client As New HttpClient() With {.Timeout = TimeSpan.FromMinutes(3)}
    Private ReadOnly Server As Process
    Private ReadOnly ShippedData As Byte()

    Public Sub New()
        Dim root = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "start"))
            ' Walks up from the test binaries until it finds the directory that holds the start
            ' script.
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        DataFile = Path.Combine(root, "src", "App_Data", "Passwords.xml")
        ' Kept as raw bytes so Dispose can restore the exact file the tests changed.
        ShippedData = File.ReadAllBytes(DataFile)
        ' Port 0 lets the OS choose a free port, and the listener is stopped so the server can
        ' bind it.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Dim start As New ProcessStartInfo("bash", Path.Combine(root, "start"))
        start.Environment("PORT") = port.ToString()
        Server = Process.Start(start)
        Client.BaseAddress = New Uri($"http://127.0.0.1:{port}/")
        Client.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/156.0.0.0 Safari/537.36")
        ' Polls up to 100 times, 300 ms apart; refused connections come back as AggregateException
        ' from .Result and are retried.
        For attempt = 1 To 100
            Try
                If Client.GetAsync("App_JScript/cs_library-8136.min.js").Result.IsSuccessStatusCode Then Return
            Catch ex As AggregateException
            End Try
            Threading.Thread.Sleep(300)
        Next
        Throw New TimeoutException("The server did not start")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", Server.Id.ToString()).WaitForExit()
        ' Waits for the server to exit before restoring the file, so it cannot save over the
        ' restored data.
        Server.WaitForExit()
        File.WriteAllBytes(DataFile, ShippedData)
    End Sub
End Class
