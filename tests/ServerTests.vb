''' <summary>
''' Tests the Server alone through Host, which builds a shown form, starts the Server, records its
''' events and stops it on Dispose. Most tests run inside Using, so each one ends with that stop.
''' </summary>
Public Class ServerTests

    <Fact>
    Public Sub ConectedCarriesThePort()
        Using h As New Host
            h.Connect()
            Assert.Equal(h.Port, h.Conected(0))
        End Using
    End Sub

    ''' <summary>
    ''' ASCII gets plain text only; UTF8 and UTF32 get Cyrillic, which needs more than one byte per
    ''' character.
    ''' </summary>
    <Theory>
    <InlineData("ASCII", "hello")>
    <InlineData("UTF8", "привет, мир")>
    <InlineData("UTF32", "привет, мир")>
    Public Sub SendReachesTheClientInTheChosenEncoding(enc As String, text As String)
        Using h As New Host(enc)
            Dim c = h.Connect()
            h.Serv.Send(text)
            Assert.Equal(text, Host.Read(c, EncodingNamed(enc)))
        End Using
    End Sub

    <Fact>
    Public Sub EachMessageIsReceivedExactlyAsSent()
        Using h As New Host("UTF8")
            Dim c = h.Connect()
            ' Each message is written only after the previous one has been seen, so the two writes
            ' cannot be read as a single message.
            For Each message In {"первое", "second"}
                Dim data = Encoding.UTF8.GetBytes(message)
                c.GetStream().Write(data, 0, data.Length)
                Assert.True(Host.PumpUntil(Function() h.Received.Count > 0 AndAlso h.Received.Last() = message))
            Next
            Assert.Equal(2, h.Received.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SendBeforeAnyClientRaisesDataError()
        Using h As New Host
            ' No client is connected. Errors(0) is read without pumping, so the test expects the
            ' error to be recorded by the time Send returns.
            h.Serv.Send("hello")
            Assert.NotEmpty(h.Errors(0))
        End Using
    End Sub

    <Fact>
    Public Sub ClosedConnectionRaisesDataErrorAndNoReceived()
        Using h As New Host
            h.Connect().Close()
            Assert.True(Host.PumpUntil(Function() h.Errors.Count = 1))
            ' Waits at most one second, just long enough to show that no Received follows the
            ' close.
            Host.PumpUntil(Function() h.Received.Count > 0, 1)
            Assert.Empty(h.Received)
        End Using
    End Sub

    <Fact>
    Public Sub PortInUseRaisesDataError()
        Using h As New Host
            Dim errors As New List(Of String)
            ' The second Server uses the port the first is already listening on, so its start is
            ' reported through DataError.
            Dim second As New Server(h.Port)
            h.Form.Controls.Add(second)
            AddHandler second.DataError, Sub(s, e) errors.Add(e.ErrorMessage)
            second.ServerStart()
            Assert.True(Host.PumpUntil(Function() errors.Count = 1))
            second.ServerStop()
        End Using
    End Sub

    <Fact>
    Public Sub ServerStopReportsTheStopAndClosesThePort()
        Dim h As New Host
        h.Dispose()
        ' The stop itself produces exactly one DataError entry.
        Assert.Equal(1, h.Errors.Count)
        Assert.Throws(Of SocketException)(Function() New TcpClient("127.0.0.1", h.Port))
    End Sub

    Shared Function EncodingNamed(name As String) As Encoding
        ' Reads a Shared Encoding property by its exact name, so "UTF8" gives Encoding.UTF8; an
        ' unknown name makes GetProperty return Nothing, and the call fails.
        Return GetType(Encoding).GetProperty(name).GetValue(Nothing)
    End Function
End Class
