''' <summary>
''' Hosts a Server on a shown form, as Form1 does, and records what its events carry.
''' </summary>
Public Class Host
    Implements IDisposable
    Public ReadOnly Form As New Form
    Public ReadOnly Port As Integer = FreePort()
    Public WithEvents Serv As New Server(Port)
    Public ReadOnly Conected As New List(Of Integer)
    Public ReadOnly Received As New List(Of String)
    Public ReadOnly Errors As New List(Of String)
    ReadOnly clients As New List(Of TcpClient)

    Sub New(Optional enc As String = "Unicode")
        Form.Controls.Add(Serv)
        Form.Show()
        Serv.EncodingFormat = enc
        Serv.ServerStart()
        Assert.True(PumpUntil(Function() Listening(Port)))
    End Sub

    Shared Function Listening(port As Integer) As Boolean
        Return NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().
            GetActiveTcpListeners().Any(Function(ep) ep.Port = port)
    End Function

    Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>Pumps the form's messages, so that Invoke from the Server's thread returns.</summary>
    Shared Function PumpUntil(done As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim deadline = Now.AddSeconds(seconds)
        Do Until done()
            If Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    Function Connect() As TcpClient
        Dim c As New TcpClient("127.0.0.1", Port)
        clients.Add(c)
        Assert.True(PumpUntil(Function() Conected.Count = 1))
        Return c
    End Function

    Shared Function Read(c As TcpClient, enc As Encoding) As String
        Dim data(1023) As Byte
        Return enc.GetString(data, 0, c.GetStream().Read(data, 0, data.Length))
    End Function

    Private Sub Serv_Conected(sender As Object, e As DataEventArgs) Handles Serv.Conected
        Conected.Add(e.Port)
    End Sub

    Private Sub Serv_Received(sender As Object, e As DataEventArgs) Handles Serv.Received
        Received.Add(e.Message)
    End Sub

    Private Sub Serv_DataError(sender As Object, e As DataEventArgs) Handles Serv.DataError
        Errors.Add(e.ErrorMessage)
    End Sub

    ''' <summary>
    ''' Stops the Server and pumps until the stop has come back through DataError; the clients are
    ''' closed only then, so that the stop, not a client's leaving, ends the Server's thread.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        Dim n = Errors.Count
        Serv.ServerStop()
        PumpUntil(Function() Errors.Count > n, 5)
        clients.ForEach(Sub(c) c.Close())
        Form.Dispose()
    End Sub
End Class
