<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PortBox = New System.Windows.Forms.NumericUpDown()
        Me.EncodingBox = New System.Windows.Forms.ComboBox()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.MessageText = New System.Windows.Forms.TextBox()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.LogBox = New System.Windows.Forms.ListBox()
        CType(Me.PortBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PortBox
        '
        Me.PortBox.Location = New System.Drawing.Point(12, 12)
        Me.PortBox.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.PortBox.Name = "PortBox"
        Me.PortBox.Size = New System.Drawing.Size(80, 20)
        Me.PortBox.Value = New Decimal(New Integer() {8080, 0, 0, 0})
        '
        'EncodingBox
        '
        Me.EncodingBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EncodingBox.Items.AddRange(New Object() {"Unicode", "ASCII", "UTF8", "UTF32", "UTF7"})
        Me.EncodingBox.Location = New System.Drawing.Point(98, 12)
        Me.EncodingBox.Name = "EncodingBox"
        Me.EncodingBox.Size = New System.Drawing.Size(90, 21)
        Me.EncodingBox.Text = "Unicode"
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(194, 10)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(75, 23)
        Me.StartButton.Text = "Start"
        '
        'StopButton
        '
        Me.StopButton.Enabled = False
        Me.StopButton.Location = New System.Drawing.Point(275, 10)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(75, 23)
        Me.StopButton.Text = "Stop"
        '
        'MessageText
        '
        Me.MessageText.Location = New System.Drawing.Point(12, 40)
        Me.MessageText.Name = "MessageText"
        Me.MessageText.Size = New System.Drawing.Size(257, 20)
        '
        'SendButton
        '
        Me.SendButton.Enabled = False
        Me.SendButton.Location = New System.Drawing.Point(275, 38)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(75, 23)
        Me.SendButton.Text = "Send"
        '
        'LogBox
        '
        Me.LogBox.Location = New System.Drawing.Point(12, 67)
        Me.LogBox.Name = "LogBox"
        Me.LogBox.Size = New System.Drawing.Size(338, 186)
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(362, 265)
        Me.Controls.Add(Me.PortBox)
        Me.Controls.Add(Me.EncodingBox)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.MessageText)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.LogBox)
        Me.Name = "Form1"
        Me.Text = "SeaBattlesNet"
        CType(Me.PortBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PortBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EncodingBox As System.Windows.Forms.ComboBox
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents MessageText As System.Windows.Forms.TextBox
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents LogBox As System.Windows.Forms.ListBox
End Class
