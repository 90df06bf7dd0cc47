''' <summary>
''' Hosts a Server control for a port and encoding chosen on the form, starts and stops it from
''' buttons, sends typed text to it, and logs its Conected, Received and DataError events in LogBox.
''' Each Start builds a new Server, adds it to Controls and sets EncodingFormat before ServerStart.
''' ShowRunning keeps Send and Stop usable only while one runs, and closing the form stops any
''' Server made.
''' </summary>
Public Class Form1
    Dim WithEvents serv As Server

    Private Sub StartButton_Click(sender As Object, e As EventArgs) Handles StartButton.Click
        serv = New Server(PortBox.Value)
        Controls.Add(serv)
        serv.EncodingFormat = EncodingBox.Text
        serv.ServerStart()
        ShowRunning(True)
    End Sub

    Private Sub SendButton_Click(sender As Object, e As EventArgs) Handles SendButton.Click
        ' Reachable only after Start, since ShowRunning disables this button until then.
        serv.Send(MessageText.Text)
    End Sub

    Private Sub StopButton_Click(sender As Object, e As EventArgs) Handles StopButton.Click
        serv.ServerStop()
        ShowRunning(False)
    End Sub

    ''' <summary>Start is open while no Server runs (each Start makes a new one); Send and Stop while one does.</summary>
    Private Sub ShowRunning(running As Boolean)
        StartButton.Enabled = Not running
        StopButton.Enabled = running
        SendButton.Enabled = running
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' serv stays Nothing until Start has been clicked once.
        If serv IsNot Nothing Then serv.ServerStop()
    End Sub

    Private Sub serv_Conected(sender As Object, e As DataEventArgs) Handles serv.Conected
        LogBox.Items.Add("Conected: " & e.Port)
    End Sub

    Private Sub serv_Received(sender As Object, e As DataEventArgs) Handles serv.Received
        LogBox.Items.Add("Received: " & e.Message)
    End Sub

    Private Sub serv_DataError(sender As Object, e As DataEventArgs) Handles serv.DataError
        LogBox.Items.Add("DataError: " & e.ErrorMessage)
    End Sub
End Class
