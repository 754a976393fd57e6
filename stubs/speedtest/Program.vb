' Stand-in for the speedtest command-line program, which this machine lacks. It measures for real,
' over a connection to a listener of its own on the loopback address: the round-trip latency in ms,
' and the download and upload rates in bytes per second. It prints one JSON object as
' "speedtest --format=json" does, or, when it cannot measure, the reason on standard error.
Module Program
    Const Pings As Integer = 5
    Const TestBytes As Integer = 20000000

    Function Main() As Integer
        Try
            Dim listener As New TcpListener(IPAddress.Loopback, 0)
            listener.Start()
            Dim server As New Thread(Sub() Serve(listener)) With {.IsBackground = True}
            server.Start()
            Using client As New TcpClient With {.NoDelay = True}
                client.Connect(IPAddress.Loopback, CType(listener.LocalEndpoint, IPEndPoint).Port)
                Dim stream As NetworkStream = client.GetStream()
                Dim watch As Stopwatch = Stopwatch.StartNew()
                For i As Integer = 1 To Pings
                    stream.WriteByte(1)
                    If stream.ReadByte() < 0 Then Throw New EndOfStreamException()
                Next
                Dim latency As Double = watch.Elapsed.TotalMilliseconds / Pings
                watch.Restart()
                Receive(stream, TestBytes)
                Dim download As Double = TestBytes / watch.Elapsed.TotalSeconds
                watch.Restart()
                stream.Write(New Byte(TestBytes - 1) {}, 0, TestBytes)
                If stream.ReadByte() < 0 Then Throw New EndOfStreamException()
                Dim upload As Double = TestBytes / watch.Elapsed.TotalSeconds
                Console.WriteLine(String.Format(CultureInfo.InvariantCulture,
                    "{{""type"":""result"",""ping"":{{""latency"":{0:0.###}}},""download"":{{""bandwidth"":{1:0},""bytes"":{3}}},""upload"":{{""bandwidth"":{2:0},""bytes"":{3}}}}}",
                    latency, download, upload, TestBytes))
            End Using
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("speedtest: " & ex.Message)
            Return 1
        End Try
    End Function

    ' The other end: echoes each ping, sends the download, and answers when the upload is in.
    Private Sub Serve(listener As TcpListener)
        Using conn As TcpClient = listener.AcceptTcpClient()
            Dim stream As NetworkStream = conn.GetStream()
            For i As Integer = 1 To Pings
                stream.WriteByte(CByte(stream.ReadByte()))
            Next
            stream.Write(New Byte(TestBytes - 1) {}, 0, TestBytes)
            Receive(stream, TestBytes)
            stream.WriteByte(1)
        End Using
    End Sub

    Private Sub Receive(stream As NetworkStream, count As Integer)
        Dim buffer(65535) As Byte
        Do While count > 0
            Dim read As Integer = stream.Read(buffer, 0, Math.Min(buffer.Length, count))
            If read = 0 Then Throw New EndOfStreamException()
            count -= read
        Loop
    End Sub
End Module
