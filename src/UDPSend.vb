' Sends text as ASCII UDP datagrams to one remote endpoint through a single shared UdpClient.
' connect must run before sendTxt, and it reports the outcome through Form1.UDPSendActive.
' disconnect closes and drops the client, and a later connect builds a new one.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UDPSend


    Private bytCommand() As Byte = {}
    Private udpClient As New UdpClient()

    Public sendcount As Long

    Public Sub connect(ipaddress, port)
        Try
            If udpClient Is Nothing Then
                udpClient = New UdpClient()
            End If

            udpClient.Connect(ipaddress, port)

            Form1.UDPSendActive = True

        Catch ex As Exception
            Form1.UDPSendActive = False
            writeDebug("UDPSend: connect() Exception. ex=" & ex.Message)
        End Try
    End Sub

    Public Sub disconnect()
        Try
            udpClient.Close()
            udpClient.Dispose()
            udpClient = Nothing
        Catch ex As Exception
            writeDebug("UDPSend: disconnect() Exception. ex=" & ex.Message)
        End Try
    End Sub

    Public Sub sendTxt(txt)
        Try
            bytCommand = Encoding.ASCII.GetBytes(txt)
            udpClient.Send(bytCommand, bytCommand.Length)
            ' Errors are swallowed, so sendcount rises only after Send has returned.
            sendcount = sendcount + 1
        Catch ex As Exception

        End Try

    End Sub

End Module
