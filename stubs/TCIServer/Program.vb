' A plain stand-in for the radio software's TCI server, so TunerReminder's TCI features
' can be run without a radio: a person types the radio's messages.
' Usage: dotnet run --project stubs/TCIServer -- PORT
' Listens on ws://127.0.0.1:PORT/ only, serves one client at a time. Each line typed on
' stdin is sent to the client as one text message; each message from the client is
' printed. TUNE:rx,value; and SPLIT_ENABLE:rx,value; are confirmed in lower case.
' End of stdin, Ctrl+C or a kill stops the server; like the radio software closing, it
' then sends the client a close frame.
Module Program
    Private ReadOnly SendLock As New SemaphoreSlim(1, 1)
    Private Current As WebSocket

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length < 1 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: TCIServer PORT")
            Return 2
        End If
        Dim listener As New HttpListener()
        listener.Prefixes.Add($"http://127.0.0.1:{port}/")
        listener.Start()
        Console.WriteLine($"listening on 127.0.0.1:{port}")
        Task.Run(Sub() ServeAsync(listener).Wait())
        Dim onSigterm = Runtime.InteropServices.PosixSignalRegistration.Create(Runtime.InteropServices.PosixSignal.SIGTERM, Sub(c) CloseClient())
        Dim onSigint = Runtime.InteropServices.PosixSignalRegistration.Create(Runtime.InteropServices.PosixSignal.SIGINT, Sub(c) CloseClient())
        Dim line As String = Console.ReadLine()
        While line IsNot Nothing
            SendLine(line)
            line = Console.ReadLine()
        End While
        Console.WriteLine("stdin closed, stopping")
        CloseClient()
        listener.Stop()
        Return 0
    End Function

    Private Sub CloseClient()
        Dim ws = Current
        If ws Is Nothing OrElse ws.State <> WebSocketState.Open Then Return
        Try
            ws.CloseOutputAsync(WebSocketCloseStatus.EndpointUnavailable, "server stopping", CancellationToken.None).Wait(1000)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SendLine(line As String)
        Dim ws = Current
        If ws Is Nothing OrElse ws.State <> WebSocketState.Open Then
            Console.WriteLine("(no client, dropped)")
            Return
        End If
        Try
            SendAsync(ws, line).Wait()
        Catch ex As Exception
            Console.WriteLine($"(send failed: {ex.GetBaseException().Message})")
        End Try
    End Sub

    Private Async Function SendAsync(ws As WebSocket, text As String) As Task
        Await SendLock.WaitAsync()
        Try
            Await ws.SendAsync(New ArraySegment(Of Byte)(Encoding.UTF8.GetBytes(text)),
                               WebSocketMessageType.Text, True, CancellationToken.None)
        Finally
            SendLock.Release()
        End Try
    End Function

    Private Async Function ServeAsync(listener As HttpListener) As Task
        While listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = Await listener.GetContextAsync()
            Catch
                Return
            End Try
            If Not ctx.Request.IsWebSocketRequest Then
                ctx.Response.StatusCode = 400
                ctx.Response.Close()
                Continue While
            End If
            Dim ws As WebSocket = Nothing
            Try
                ws = (Await ctx.AcceptWebSocketAsync(Nothing)).WebSocket
                Current = ws
                Console.WriteLine("client connected")
                Await ReceiveLoopAsync(ws)
            Catch ex As Exception
                Console.WriteLine($"(client error: {ex.GetBaseException().Message})")
            End Try
            Current = Nothing
            If ws IsNot Nothing Then ws.Dispose()
            Console.WriteLine("client disconnected")
        End While
    End Function

    Private Async Function ReceiveLoopAsync(ws As WebSocket) As Task
        Dim buffer(8191) As Byte
        Dim message As New List(Of Byte)
        While ws.State = WebSocketState.Open
            Dim r = Await ws.ReceiveAsync(New ArraySegment(Of Byte)(buffer), CancellationToken.None)
            If r.MessageType = WebSocketMessageType.Close Then
                Await ws.CloseOutputAsync(WebSocketCloseStatus.NormalClosure, "", CancellationToken.None)
                Return
            End If
            message.AddRange(New ArraySegment(Of Byte)(buffer, 0, r.Count))
            If Not r.EndOfMessage Then Continue While
            Dim text = Encoding.UTF8.GetString(message.ToArray())
            message.Clear()
            Console.WriteLine($"< {text}")
            Dim name = text.Split(":"c)(0).Trim().ToUpperInvariant()
            If text.Contains(":"c) AndAlso (name = "TUNE" OrElse name = "SPLIT_ENABLE") Then
                Await SendAsync(ws, text.Trim().ToLowerInvariant())
            End If
        End While
    End Function
End Module
