''' <summary>
''' Drives Form1 through its controls, reached late-bound through an Object. It checks the whole
''' round trip: start, a client connecting, UTF-8 text both ways, and the port closing with the
''' form.
''' </summary>
Public Class Form1Tests

    <Fact>
    Public Sub Form1HostsAServerUntilItCloses()
        Dim port = Host.FreePort()
        Dim form As New Form1, f As Object = form
        f.Show()
        f.Controls("PortBox").Value = port
        f.Controls("EncodingBox").Text = "UTF8"
        f.Controls("StartButton").PerformClick()
        ' PumpUntil pumps messages while waiting, so the Server can start and Form1's handlers can
        ' run.
        Assert.True(Host.PumpUntil(Function() Host.Listening(port)))
        Dim log = f.Controls("LogBox").Items
        Using c As New TcpClient("127.0.0.1", port)
            Assert.True(Host.PumpUntil(Function() log.Contains("Conected: " & port)))
            ' Cyrillic text makes UTF-8 use several bytes per character, so both directions must
            ' decode correctly.
            Dim data = Encoding.UTF8.GetBytes("ход А1")
            c.GetStream().Write(data, 0, data.Length)
            Assert.True(Host.PumpUntil(Function() log.Contains("Received: ход А1")))
            f.Controls("MessageText").Text = "мимо"
            f.Controls("SendButton").PerformClick()
            Assert.Equal("мимо", Host.Read(c, Encoding.UTF8))
            form.Close()
            ' FormClosing has stopped the Server, so a new connection is refused.
            Assert.Throws(Of SocketException)(Function() New TcpClient("127.0.0.1", port))
            ' The stop comes back through DataError; pumped, so that the Server's thread ends.
            Host.PumpUntil(Function() log.Count = 3, 5)
        End Using
    End Sub
End Class
