Imports System
Imports System.Net.WebSockets
Imports System.Net
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Threading.Tasks
Imports System.Text

''' <summary>
''' Holds one ClientWebSocket at a time. A ClientWebSocket can be connected only once, so a new
''' connection needs a new object.
''' </summary>
Public Class TCICore

    Public listenerRunning As Boolean
    Private ws As ClientWebSocket = New ClientWebSocket

    Public Sub reConnect(ip As String, port As String)
        helper.writeDebug("TCICore: reConnect() ip=" & ip & " port=" & port)
        ' Replaces the socket object because a used ClientWebSocket cannot call ConnectAsync
        ' again.
        ws.Dispose() 'release the old one
        ws = New ClientWebSocket 'make a new websocket object
        helper.writeDebug("TCICore: reConnect() calling connect()")
        ' Connect is not awaited. It returns at its first Await and the handshake goes on in the
        ' background, so ws.State is checked only after the sleep below.
        Connect(ip, port)
        Form1.writeConnStatus(True, "RECONNECTING...", "TCI") 'set status label
        helper.writeDebug("TCICore: reConnect() waiting 300ms")
        ' If the handshake takes longer than 300 ms, the state is still Connecting and the open
        ' branch below is skipped.
        Threading.Thread.Sleep(300)
        helper.writeDebug("TCICore: reConnect()we waited")

        If ws.State = WebSocketState.Open Then 'connected!
            helper.writeDebug("TCICore: reConnect() websocket is open. connected.")
            Form1.commState = True 'set status connected
            Form1.writeConnStatus(False, "connected", "TCI") 'set green light
            If Form1.Timer2.Enabled = True Then 'is timer running?
                Form1.Timer2.Stop() 'stop connection timer (not needed anymore)
                helper.writeDebug("TCICore: reConnect() stopping connect timer")
            End If
            helper.writeDebug("TCICore: reConnect() calling startListen()")
            ' Blocks for at most 1000 ms. The listener task keeps running after that for as long
            ' as the socket stays Open.
            StartListen.Wait(1000)
        End If
    End Sub

    Public Function getWSState()
        ' Reads the current socket. After reConnect this is the new object.
        Return ws.State
    End Function

    Public Sub CloseConnection()
        Try
            ' Abort skips the close handshake and leaves the state Aborted, so sendTci and
            ' StartListen then take their not-connected branch. Errors are swallowed so closing
            ' never throws to the caller.
            ws.Abort() 'close websockets
            Form1.Timer2.Stop() 'stop timer which tries repeated connects
        Catch ex As Exception
        End Try
    End Sub

    Public Sub OpenConnection(ip As String, port As String)
        helper.writeDebug("TCICore: openConnection() initconnectToTCI() ip=" & ip & " port=" & port)
        helper.writeDebug("TCICore: calling connect()")
        ' Not awaited, same as in reConnect. The result is judged only by ws.State after the
        ' sleep.
        Connect(ip, port) 'open connection
        Form1.writeConnStatus(False, "CONNECTING...", "TCI") 'set status label
        If Form1.Timer2.Enabled = True Then 'is timer running?
            Form1.Timer2.Stop() 'stop connection timer (not needed anymore)
            helper.writeDebug("TCICore: openConnection() stopping connect timer")
        End If
        helper.writeDebug("TCICore: openConnection() wait 300ms for websocket connecting")
        Threading.Thread.Sleep(300) 'wait a little while for connect (non-blocking async)
        helper.writeDebug("TCICore: openConnection() we waited. ws.State=" & ws.State)

        If ws.State <> WebSocketState.Open Then 'not connected
            helper.writeDebug("TCICore: openConnection() websocket is not open")
            Form1.writeConnStatus(True, "NO CONNECTION! (try reconnect)", "TCI")
            Form1.commState = False
            ' Cleared so the next device message is read as the first.
            tcidevice = ""

            If Form1.Timer2.Enabled = False Then 'is timer disabled?
                helper.writeDebug("TCICore: openConnection() starting connect timer")
                Form1.Timer2.Start() 'start connection timer 
            End If
        Else
            helper.writeDebug("TCICore: openConnection() websocket IS open")
            ' Sent only when the socket is open. sendTci checks the state again itself.
            sendTci("Here is TunerReminder by N0CALL. Nice to see you!")
            Form1.writeConnStatus(False, "connected", "TCI")
            Form1.commState = True
            If Form1.Timer2.Enabled = True Then 'is timer running?
                helper.writeDebug("TCICore: openConnection() stopping connect timer")
                Form1.Timer2.Stop() 'stop connection timer (not needed anymore)
            End If
            helper.writeDebug("TCICore: openConnection() startListener")
            StartListen.Wait(1000)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if the socket was Open at the time of the call. Also updates the status
    ''' label, commState and the connect timer as a side effect.
    ''' </summary>
    Function sendTci(txt As String) As Boolean
        helper.writeDebug("TCICore: sendTCI() txt=" & txt)
        If ws.State = WebSocketState.Open Then
            helper.writeDebug("TCICore: sendTCI() websocket open")
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(txt)
            ' The send is not awaited, so True means the send was started, not that it completed.
            ws.SendAsync(New ArraySegment(Of Byte)(bytes), WebSocketMessageType.Text, True, CancellationToken.None)
            sendTci = True
            Form1.writeConnStatus(False, "connected (Receiver " & Form1.recnrStr & ")", "TCI") 'set status label
            Form1.commState = True
            helper.writeDebug("TCICore: sendTCI() data sent=" & txt)
            If Form1.Timer2.Enabled = True Then  'is timer running?
                helper.writeDebug("TCICore: sendTCI() stopping connect timer")
                Form1.Timer2.Stop() 'stop connection timer (not needed anymore)
            End If

        Else 'not connected? try another time to reconnect..
            helper.writeDebug("TCICore: sendTCI() websocket NOT OPEN")
            Form1.writeConnStatus(True, "NO CONNECTION! (try reconnect)", "TCI")
            Form1.commState = False
            TCIinterface.tcidevice = ""
            sendTci = False
            If Form1.Timer2.Enabled = False Then 'is timer disabled?
                helper.writeDebug("TCICore: sendTCI() starting connect timer")
                Form1.Timer2.Start() 'start connection timer 
            End If
        End If
    End Function

    ''' <summary>
    ''' Exceptions from the Uri constructor or the handshake end up in the returned Task. Callers
    ''' here look only at ws.State afterwards.
    ''' </summary>
    Public Async Function Connect(ip As String, port As String) As Task
        helper.writeDebug("TCICore: connect() ip=" & ip & " port=" & port)
        Dim hoststr As String = "ws://" & ip & ":" & port 'build string which is needed for websocket class
        helper.writeDebug("TCICore: connect() hoststr=" & hoststr)
        Dim hostUri As Uri = New Uri(hoststr) 'make this thing an URI

        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12 'TLS 1.1 und 1.2 zulassen
        helper.writeDebug("TCICore: connect() awaiting connectAsync")
        Await ws.ConnectAsync(hostUri, CancellationToken.None)
    End Function

    ''' <summary>
    ''' Runs until the socket leaves the Open state. Each pass of the outer loop reads one whole
    ''' message.
    ''' </summary>
    Public Async Function StartListen() As Task
        helper.writeDebug("TCICore: startListener() init")
        If ws.State <> WebSocketState.Open Then
            helper.writeDebug("TCICore: startListener() websocket not open")
            Form1.writeConnStatus(True, "NO CONNECTION! (try reconnect)", "TCI")
            Form1.commState = False
            TCIinterface.tcidevice = "" 'set device to emtpy, so next device sending ID is read as firsts
            If Form1.Timer2.Enabled = False Then 'is timer disabled?
                helper.writeDebug("TCICore: startListener() start connect timer")
                Form1.Timer2.Start() 'start connection timer 
            End If
        Else
            helper.writeDebug("TCICore: startListener() websocket open. connected.")
            Form1.writeConnStatus(False, "connected", "TCI") 'set green light
            Form1.commState = True
            If Form1.Timer2.Enabled = True Then  'is timer running?
                helper.writeDebug("TCICore: startListener() stopping connect timer")
                Form1.Timer2.Stop() 'stop connection timer (not needed anymore)

            End If
        End If

        helper.writeDebug("TCICore: startListener() Waiting for incoming TCI data while websocket is open...")
        ' ws.Recieve is asynchronous! therefore we make a loop outside this function..
        While ws.State = WebSocketState.Open
            Form1.commState = True
            listenerRunning = True

            ' A message longer than 1024 bytes arrives in several reads. The chunks are joined and
            ' the whole message is passed to parseTCI.
            Dim buffer = New ArraySegment(Of Byte)(New Byte(1023) {})   'reserve 1024 bytes in buffer (which might get discarded)
            Dim message As New List(Of Byte)

            Dim receiveResult As WebSocketReceiveResult

            Do
                helper.writeDebug("TCICore: startListener() reading data from buffer")
                ' The same array is reused for every read, so only the first Count bytes are
                ' valid.
                Try
                    receiveResult = Await ws.ReceiveAsync(New ArraySegment(Of Byte)(buffer.Array), CancellationToken.None)
                Catch ex As Exception
                    ' A link dropped without a Close frame (crash, network loss) counts as closed.
                    receiveResult = New WebSocketReceiveResult(0, WebSocketMessageType.Close, True)
                End Try
                ' After a Close frame the state becomes CloseReceived, and after a dropped link
                ' Aborted, so leaving the Do loop also ends the While loop.
                If receiveResult.MessageType = WebSocketMessageType.Close Then

                    helper.writeDebug("TCICore: startListener() websocket closed!")
                    Form1.writeConnStatus(True, "NO CONNECTION! (try reconnect)", "TCI")
                    Form1.commState = False
                    TCIinterface.tcidevice = "" 'set device to emtpy, so next device sending ID is read as firsts
                    If Form1.Timer2.Enabled = False Then 'is timer disabled?
                        helper.writeDebug("TCICore: startListener() start connect timer")
                        Form1.Timer2.Start() 'start connection timer 
                    End If
                    Exit Do
                Else 'we are getting data!
                    If Form1.Timer2.Enabled = True Then  'is timer running?
                        helper.writeDebug("TCICore: startListener() websocket open. stop connect timer")
                        Form1.Timer2.Stop() 'stop connection timer (not needed anymore)
                    End If
                    message.AddRange(New ArraySegment(Of Byte)(buffer.Array, 0, receiveResult.Count))
                    If receiveResult.EndOfMessage Then
                        Dim buf As String = Encoding.UTF8.GetString(message.ToArray())
                        Form1.receivedTxt.Text = Form1.receivedTxt.Text & buf & vbCrLf
                        helper.writeDebug("TCICore: startListener() received from TCI=" & buf)
                        parseTCI(buf)
                    End If
                End If
            Loop Until receiveResult.EndOfMessage  'return only if message complete

        End While


        helper.writeDebug("TCICore: startListener() websocket NOT OPEN ... listener stopped")
        ' Reset only once the loop has ended.
        listenerRunning = False

    End Function


End Class
