' Hosts one TCP connection inside a Panel and reports on it through events. ServerStart runs
' Listen on a background thread, which accepts a client and then reads from it in a loop, decoding
' each chunk with the encoding named by Enc. Every event goes to the panel's UI thread through
' Invoke. One shared DataEventArgs carries Port, Message and ErrorMessage for all events.
Imports System.Net.Sockets
Imports System.Text

Public Class Server
    Inherits Panel
    Private stoped As Boolean
    Public Enc As String
    Private serverPort As Integer
    Dim serv As TcpListener
    Dim client As TcpClient
    ''' <summary>
    ''' The three events fire on the UI thread, because their raising subs are only called through
    ''' Invoke.
    ''' </summary>
    Public Event Conected (ByVal sender As Object, ByVal e As DataEventArgs)
    Public Event Received (ByVal sender As Object, ByVal e As DataEventArgs)
    Public Event DataError (ByVal sender As Object, ByVal e As DataEventArgs)
    ''' <summary>
    ''' Every event reuses this instance, so a handler that keeps it will see its fields overwritten
    ''' by the next read or error.
    ''' </summary>
    Dim e As New DataEventArgs
    ''' <summary>
    ''' The thread is built when the field is initialised, so it can be started only once per
    ''' Server; a second ServerStart call throws.
    ''' </summary>
    Dim listenThread As New Threading.Thread(AddressOf Me.Listen)

    Public Delegate Sub eParams(ByVal sender As Object, ByVal e As DataEventArgs)

    Sub conect(ByVal sender As Object, ByVal e As DataEventArgs)
        RaiseEvent Conected(sender, e)
    End Sub

    Property EncodingFormat As String
        Set(value As String)
            Enc = value
        End Set
        Get
            Return Enc
        End Get
    End Property

    Sub recive(ByVal sender As Object, ByVal e As DataEventArgs)
        RaiseEvent Received(Me,e)
    End Sub
    Sub eror(ByVal sender As Object, ByVal e As DataEventArgs)
        RaiseEvent DataError(Me,e)
    End Sub

    ''' <summary>
    ''' The listener is created here but begins listening only inside Listen.
    ''' </summary>
    Public Sub New(ByVal Port As Integer)
        stoped = False
        Enc = "Unicode"
        serv = New TcpListener(Port)
        serverPort = Port
    End Sub

    'Пока не будет закрыт
    Sub ServerStart()
        listenThread.Start()

    End Sub

    Sub Listen()
        Try
            serv.Start()
            ' Blocks until the first client connects; no later client is accepted.
            client = serv.AcceptTcpClient
            e.Port = serverPort
            Me.Invoke(New eParams(AddressOf Me.conect), Me, e)
            Do Until stoped
                Dim stream As NetworkStream = client.GetStream()
                ' VB array bounds are inclusive, so with a ReceiveBufferSize of 8192 this holds
                ' 8193 bytes, while Read fills at most 8192.
                Dim data(client.ReceiveBufferSize) As Byte
                Dim count As Integer = stream.Read(data, 0, client.ReceiveBufferSize)
                ' Read returns 0 once the connection is closed or lost; DataError reports it.
                If count = 0 Then Throw New IO.IOException("The client closed the connection.")

                e.Port = serverPort
                ' If Enc matches no branch, Message keeps the text from the previous read.
                If Enc = "Unicode" Then
                    e.Message = Encoding.Unicode.GetString(data, 0, count)
                ElseIf Enc = "ASCII" Then
                    e.Message = Encoding.ASCII.GetString(data, 0, count)
                ElseIf Enc = "UTF8" Then
                    e.Message = Encoding.UTF8.GetString(data, 0, count)
                ElseIf Enc = "UTF32" Then
                    e.Message = Encoding.UTF32.GetString(data, 0, count)
                ElseIf Enc = "UTF7" Then
                    e.Message = Encoding.UTF7.GetString(data, 0, count)
                ElseIf Enc = "File" Then
                    e.Message = Encoding.Unicode.GetString(data, 0, count) 'Для Файлов
                End If
                Me.Invoke(New eParams(AddressOf Me.recive), Me, e)

            Loop
        Catch ex As Exception
            e.ErrorMessage = ex.Message
            ' If Invoke itself fails, for example because the panel's handle is gone, the error is
            ' dropped and the thread ends.
            Try
                Me.Invoke(New eParams(AddressOf Me.eror), Me, e)
            Catch ex1 As Exception

            End Try

        End Try

    End Sub

    Sub Send(ByVal text As String)
        Try
            ' When no client has connected yet, client is Nothing and the resulting exception is
            ' reported through DataError.
            Dim stream As NetworkStream = client.GetStream()
            Dim data() As Byte

            If Enc = "Unicode" Then
                data = System.Text.Encoding.Unicode.GetBytes(text)
            ElseIf Enc = "ASCII" Then
                data = System.Text.Encoding.ASCII.GetBytes(text)
            ElseIf Enc = "UTF8" Then
                data = System.Text.Encoding.UTF8.GetBytes(text)
            ElseIf Enc = "UTF32" Then
                data = System.Text.Encoding.UTF32.GetBytes(text)
            ElseIf Enc = "UTF7" Then
                data = System.Text.Encoding.UTF7.GetBytes(text)
            End If
            stream.Write(data, 0, data.Length)


        Catch ex As Exception
            e.ErrorMessage = ex.Message
            Try
                Me.Invoke(New eParams(AddressOf Me.eror), Me, e)
            Catch ex1 As Exception

            End Try
        End Try
    End Sub

    Sub ServerStop()
        ' Abort first: stopping the listener first lets Abort cut short the report of that stop.
        listenThread.Abort()
        serv.Stop()
        If client IsNot Nothing Then client.Close()
        stoped = True
    End Sub

End Class

Public Class DataEventArgs
    Public Message As String
    Public ErrorMessage As String
    Public Port As Integer
    Public IP As String
End Class
