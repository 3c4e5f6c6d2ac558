''' <summary>
''' Both checks read the one index_x2_test_url setting, so they stay in this one class and run in
''' turn. The server is a bare TcpListener: Mono posts without a Content-Length, which
''' HttpListener answers with 411. It keeps each connection alive, as a usual server does.
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub ConnectedWhenTheTestAddressAnswersAndNotWhenNothingListens()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        index_x2_test_url = "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/"
        Dim requestLines As New Concurrent.ConcurrentQueue(Of String)()
        Dim clients As New Concurrent.ConcurrentBag(Of TcpClient)()
        Threading.Tasks.Task.Run(
            Sub()
                Do
                    Dim client As TcpClient = listener.AcceptTcpClient()
                    clients.Add(client)
                    Threading.Tasks.Task.Run(
                        Sub()
                            Dim reader As New StreamReader(client.GetStream())
                            Dim requestLine As String = reader.ReadLine()
                            Do While requestLine IsNot Nothing
                                requestLines.Enqueue(requestLine)
                                Do While reader.ReadLine() <> ""
                                Loop
                                Dim answer As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 2" & vbCrLf & vbCrLf & "ok")
                                client.GetStream().Write(answer, 0, answer.Length)
                                requestLine = reader.ReadLine()
                            Loop
                        End Sub)
                Loop
            End Sub)
        Try
            ' More checks than the connections that one host is given at a time.
            For attempt As Integer = 1 To 3
                Assert.True(Http.IsConnected)
            Next
            Assert.True(requestLines.All(Function(line) line.StartsWith("POST / ")))
            Assert.True(VideoHttp.IsConnected)
        Finally
            listener.Stop()
            For Each client As TcpClient In clients
                client.Close()
            Next
        End Try

        Assert.False(Http.IsConnected)
        Assert.False(VideoHttp.IsConnected)
    End Sub

End Class
