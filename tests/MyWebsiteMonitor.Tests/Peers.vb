' Local peers that the tests start: python's http.server (a monitored site), python's smtpd
' DebuggingServer (an SMTP server that prints what it gets), tinyproxy (an HTTP proxy) and the
' stand-in of the maker's web service (stubs/WebService).
Friend Class Peer
    Implements IDisposable

    Public ReadOnly Port As Integer = Free_Port()
    Private ReadOnly my_Process As Process
    Private ReadOnly my_Output As New Text.StringBuilder()

    Public Shared Function Free_Port() As Integer
        Dim my_Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        my_Listener.Start()
        Free_Port = CType(my_Listener.LocalEndpoint, Net.IPEndPoint).Port
        my_Listener.Stop()
    End Function

    ' A web site serving the folder (a missing file answers 404).
    Public Shared Function Site(ByVal folder As String, Optional ByVal port As Integer = 0) As Peer
        Return New Peer("python3", "-u -m http.server {0} --bind 127.0.0.1 --directory """ & folder & """", port)
    End Function

    Public Shared Function Smtp() As Peer
        Return New Peer("python3", "-u -W ignore -m smtpd -n -c DebuggingServer 127.0.0.1:{0}")
    End Function

    ' An HTTP proxy; with upstream > 0 it forwards every request to that local port.
    Public Shared Function Proxy(Optional ByVal upstream As Integer = 0) As Peer
        Dim my_Port As Integer = Free_Port()
        Dim my_Conf As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(my_Conf, "Port " & my_Port & vbLf & "Listen 127.0.0.1" & vbLf & "Timeout 10" & vbLf & "Allow 127.0.0.1" & vbLf & "LogLevel Info" & vbLf &
                             If(upstream > 0, "Upstream http 127.0.0.1:" & upstream & vbLf, ""))
        Return New Peer("tinyproxy", "-d -c " & my_Conf, my_Port)
    End Function

    ' The web service publishing the release file.
    Public Shared Function Service(ByVal release As String) As Peer
        Return New Peer("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebService.exe") & """ """ & release & """ {0}")
    End Function

    Private Sub New(ByVal file As String, ByVal args As String, Optional ByVal port As Integer = 0)
        If port > 0 Then Me.Port = port
        Dim my_Info As New ProcessStartInfo(file, String.Format(args, Me.Port)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        my_Process = Process.Start(my_Info)
        AddHandler my_Process.OutputDataReceived, AddressOf Collect
        AddHandler my_Process.ErrorDataReceived, AddressOf Collect
        my_Process.BeginOutputReadLine()
        my_Process.BeginErrorReadLine()
        For my_Try As Integer = 1 To 100
            Try
                Using my_Client As New Net.Sockets.TcpClient("127.0.0.1", Me.Port)
                End Using
                Exit Sub
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New Exception(file & " did not start: " & Output)
    End Sub

    Private Sub Collect(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        SyncLock my_Output
            If e.Data IsNot Nothing Then my_Output.AppendLine(e.Data)
        End SyncLock
    End Sub

    ' What the peer printed so far (after a short wait for its output to arrive).
    Public ReadOnly Property Output As String
        Get
            Threading.Thread.Sleep(300)
            SyncLock my_Output
                Return my_Output.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not my_Process.HasExited Then my_Process.Kill()
        my_Process.WaitForExit()
    End Sub

End Class
