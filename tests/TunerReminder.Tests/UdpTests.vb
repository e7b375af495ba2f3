''' <summary>UDP output: each lookup is sent as XML to the configured address and port.</summary>
Public Class UdpTests

    ''' <summary>A listener on 127.0.0.1 at a free port (above 32767 on Linux).</summary>
    Private Shared Function Listen() As Net.Sockets.UdpClient
        ' Port 0 makes the OS choose a port. The 3-second ReceiveTimeout makes Receive throw
        ' instead of blocking forever when no datagram comes.
        Dim c As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 0))
        c.Client.ReceiveTimeout = 3000
        Return c
    End Function

    Private Shared Function Ini(udp As Net.Sockets.UdpClient, onOff As String) As String()
        ' The entries use Ui.WithIni's "Section/Key=Value" form; UdpOffSendsNothing passes "" for
        ' UDP.
        Return {"Connection/UDP=" & onOff, "Connection/UDPaddress=127.0.0.1", "Connection/UDPport=" & CType(udp.Client.LocalEndPoint, Net.IPEndPoint).Port}
    End Function

    ''' <summary>The devices of the next datagram, each as "ATU2 22.000 14080.000 True" (name, tune, frequency, exact).</summary>
    Private Shared Function ReceiveDevices(udp As Net.Sockets.UdpClient) As IEnumerable(Of String)
        Dim from As New Net.IPEndPoint(Net.IPAddress.Any, 0)
        Dim root = Xml.Linq.XDocument.Parse(Text.Encoding.ASCII.GetString(udp.Receive(from))).Root
        Assert.Equal("Devices", root.Name.LocalName)
        Assert.Equal("TunerReminder", root.Element("Sender").Value)
        ' The first two child elements are skipped, the first being Sender, so one string per
        ' device element is left.
        Return root.Elements().Skip(2).Select(Function(d) d.Name.LocalName & " " & d.Element("Tune").Element("Text").Value & " " &
                                                  d.Element("Freq").Element("Value").Value & " " & d.Element("Match").Element("exact").Value).ToList()
    End Function

    <Fact>
    Sub LookupIsSentAsXmlAndTheLabelFlashes()
        Using udp = Listen()
            Ui.WithIni(Sub()
                           Dim label = Ui.Run(Function() Ui.Main.Controls.Find("lblUDPOut", True)(0))
                           Ui.Run(Sub() LookupRulesTests.Lookup(14080, ""))
                           ' The exact match ATU2 comes first, then ATU1's 14074 without exact.
                           ' ATU3 and ATU4, with no nearby row, get "---" and -1.
                           Assert.Equal({"ATU2 22.000 14080.000 True", "ATU1 12.000 14074.000 False", "ATU3 --- -1 False", "ATU4 --- -1 False"}, ReceiveDevices(udp))
                           Assert.True(Ui.WaitFor(Function() label.BackColor.ToArgb() <> Drawing.Color.Black.ToArgb(), 2000))
                           ' no match: a placeholder for every configured device
                           Ui.Run(Sub() LookupRulesTests.Lookup(10000, ""))
                           Assert.Equal({"ATU1 --- -1 False", "ATU2 --- -1 False", "ATU3 --- -1 False", "ATU4 --- -1 False"}, ReceiveDevices(udp))
                       End Sub, Ini(udp, "1"))
        End Using
    End Sub

    <Fact>
    Sub UdpOffSendsNothing()
        Using udp = Listen()
            Ui.WithIni(Sub()
                           Ui.Run(Sub()
                                      LookupRulesTests.Lookup(14080, "")
                                      Assert.False(Ui.Main.TimerUDPLed.Enabled)
                                  End Sub)
                           Thread.Sleep(500)
                           ' No datagram is waiting 500 ms after the lookup.
                           Assert.Equal(0, udp.Available)
                       End Sub, Ini(udp, ""))
        End Using
    End Sub
End Class
