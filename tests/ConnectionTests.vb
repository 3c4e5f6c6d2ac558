''' <summary>
''' Both checks read the one index_x2_test_url setting, so they stay in this one class and run in
''' turn. The server is a bare TcpListener: Mono posts without a Content-Length, which
''' HttpListener answers with 411.
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub ConnectedWhenTheTestAddressAnswersAndNotWhenNothingListens()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        index_x2_test_url = "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/"
        Dim server = Threading.Tasks.Task.Run(
            Function()
                Using client As TcpClient = listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream())
                    Dim requestLine As String = reader.ReadLine()
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim answer As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf)
                    client.GetStream().Write(answer, 0, answer.Length)
                    Return requestLine
                End Using
            End Function)
        Try
            Assert.True(Http.IsConnected)
            Assert.StartsWith("POST / ", server.Result)
            Assert.True(VideoHttp.IsConnected)
        Finally
            listener.Stop()
        End Try

        Assert.False(Http.IsConnected)
        Assert.False(VideoHttp.IsConnected)
    End Sub

End Class
