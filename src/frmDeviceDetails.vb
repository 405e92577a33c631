''' <summary>
''' One connection from the device menu: its profile and port, and Disconnect.
''' </summary>
Public Class frmDeviceDetails
    ''' <summary>
    ''' The connection shown, kept so Disconnect acts on it.
    ''' </summary>
    Private mConnection As Connection

    Public Sub New()
        InitializeComponent()
        UIManager.ApplySenderForms(Me)
        Me.Icon = My.Resources.SfIcon
    End Sub

    ''' <summary>
    ''' Fills the labels from the connection's profile, port and sender id, then blocks until the
    ''' dialog closes.
    ''' </summary>
    Public Shared Sub ShowMeDialog(ByVal c As Connection)
        Dim f As New frmDeviceDetails
        f.mConnection = c
        f.lblProfile.Text = "Sender Profile: " & c.SenderProfileName
        f.lblPort.Text = "Port: " & c.Port
        f.lblSenderId.Text = "Sender Id: " & c.SenderId
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Disconnect goes through DeviceConnections, and only then does the dialog close.
    ''' </summary>
    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        DeviceConnections.Disconnect(mConnection)
        Me.Close()
    End Sub
End Class
