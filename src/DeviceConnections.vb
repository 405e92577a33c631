''' <summary>
''' Keeps the shared list of connected Connection instances and the toolbar dropdown that shows
''' them. Connect reuses a connection already listed for the profile, or builds a new one after the
''' profile dialog. A new Connection lists itself through Add only once its port succeeds. Add and
''' Disconnect rebuild the menu after changing the list, and the menu items call back into Connect
''' or open a device's details.
''' </summary>
Public Class DeviceConnections
    Friend Shared Connections As New List(Of Connection)

    Public Shared Sub Add(ByVal c As Connection)
        ' Contains compares by reference here, so adding the same connection again changes nothing
        ' and skips the menu refresh.
        If Not Connections.Contains(c) Then
            Connections.Add(c)
            DeviceConnections.UpdateDeviceMenu()
        End If
    End Sub

    Public Shared Sub Disconnect(ByVal c As Connection)
        If Connections.Contains(c) Then
            c.Disconnect()
            Connections.Remove(c)
            DeviceConnections.UpdateDeviceMenu()
        End If
    End Sub

    Public Shared Sub Connect(Optional ByVal EnforceSMSSending As Boolean = False, Optional ByVal ProfileId As Integer = 0)
        ' With the default ProfileId of 0, a match is found only if a listed connection has
        ' profile 0; otherwise the profile dialog decides.
        Dim c As Connection = FindByProfileId(ProfileId)
        If Not c Is Nothing Then
            If EnforceSMSSending Then c.SendPendingSMS() 'Already Connected - just send
        Else
            'Select Sender Profile
            Dim autoSelect As Boolean
            Dim spf As New frmSelectSP
            spf.SenderProfileId = ProfileId
            If spf.ShowDialog = Windows.Forms.DialogResult.OK Then
                ProfileId = spf.SenderProfileId
                autoSelect = Not spf.chkPortsManual.Checked  'If results auto, then set so
            Else
                Exit Sub
            End If
            ' Because this constant is False, the check always runs. A second device is therefore
            ' refused whenever any connection is listed, even after the user has picked a profile.
            Const IsLicensed As Boolean = False
            If IsLicensed = False Then
                If Connections.Count > 0 Then
                    MessageBox.Show("You can not Connect more than one devices in Standard Edition.", "Action Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If


            ' The new instance is listed only once its port test or auto-select succeeds. Its
            ' Connect skips the profile dialog when the profile row was found.
            c = New Connection()
            c.GetSenderInfoFromProfileId(ProfileId)
            c.AutoSelectPort = autoSelect
            c.Connect(EnforceSMSSending)
        End If
    End Sub
    Private Shared Function FindByProfileId(ByVal pid As Integer) As Connection
        Dim i As Integer
        For i = 0 To Connections.Count - 1
            ' Returns the first match. Add does not check profile ids for duplicates.
            If Connections(i).SenderProfileId = pid Then
                Return Connections(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Closes each modem link but leaves the list and the menu unchanged.
    ''' </summary>
    Public Shared Sub DisconnectAll()
        Dim i As Integer = 0
        For i = 0 To Connections.Count - 1
            Connections(i).Disconnect()
        Next
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the whole dropdown on each call. Each device item stores its Connection
    ''' in Tag for the click handler.
    ''' </summary>
    Public Shared Sub UpdateDeviceMenu()
        With UIManager.MDIForm.tsdConnections
            .DropDownItems.Clear()
            If Connections.Count = 0 Then
                Dim tsi As New ToolStripMenuItem
                tsi.Text = "No devices connected"
                tsi.Enabled = False
                .DropDownItems.Add(tsi)
            Else
                Dim c As Connection
                For i As Integer = 0 To Connections.Count - 1
                    c = Connections(i)
                    Dim tsi As New ToolStripMenuItem
                    tsi.Text = String.Format("{0} at {1}", c.SenderProfileName, c.Port)
                    tsi.Tag = c
                    .DropDownItems.Add(tsi)
                    AddHandler tsi.Click, AddressOf DeviceToolStripMenuItem_Click
                Next
            End If
            Dim tss As New ToolStripSeparator
            .DropDownItems.Add(tss)

            Dim tsm As New ToolStripMenuItem
            tsm.Text = "Connect"
            .DropDownItems.Add(tsm)
            AddHandler tsm.Click, AddressOf ConnectToolStripMenuItem_Click

            .Text = String.Format("{0} Active Connection(s)", Connections.Count)
        End With
    End Sub
    Private Shared Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Connect()
    End Sub
    Private Shared Sub DeviceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tsi As ToolStripMenuItem = sender
        ' Tag holds the Connection stored by UpdateDeviceMenu.
        frmDeviceDetails.ShowMeDialog(tsi.Tag)
    End Sub


End Class
