' Links one sender profile to a modem port and sends that profile's pending outbox messages over
' it. Connect picks a profile and a port mode. The auto-select form or a PortTester reports
' success through a handler, which adds the instance to DeviceConnections and, when AutoSMSSEnding
' is set, starts a send. SMSSendAll runs on a CallBackThread worker and reports to SMSUpdateUI
' through keyed UpdateUI calls. The worker writes the counters and current sender and receiver
' fields, and SMSUpdateUI reads them. IsSending and IsInQueue allow only one send at a time and
' start a queued send when the running one closes.
Imports MobUtils

Public Class Connection

#Region "Sender Profile Details"
    ''' <summary>
    ''' GetSenderInfoFromProfileId fills these fields from the profile row. A SenderProfileId of 0
    ''' means no profile has been chosen, and Connect then shows the profile dialog.
    ''' </summary>
    Friend SenderProfileId, SenderBaud As Integer
    Friend SenderProfileName, SenderProfileDefaultPort As String
    Friend SenderId, SenderIMSI, SenderProfileType As String
    Friend SenderProfileSendingDelay As Integer
#End Region

    ''' <summary>
    ''' When True, Connect uses the auto-select form. When False, it shows the manual port dialog
    ''' and then runs a PortTester.
    ''' </summary>
    Friend AutoSelectPort As Boolean
    Friend Port As String

    Friend QueryForm As New frmQueryModem 'form to show progress messages
    Friend IsSending As Boolean = False
    ''' <summary>
    ''' Set from Connect's argument. When True, a successful connection goes straight into sending
    ''' the pending outbox.
    ''' </summary>
    Friend AutoSMSSEnding As Boolean = False

    ''' <summary>
    ''' Returns without connecting if the user cancels the profile dialog or the port dialog. The
    ''' connection result arrives later through the event handlers, not through this call.
    ''' </summary>
    Public Sub Connect(Optional ByVal EnforeSMSSending As Boolean = False)
        AutoSMSSEnding = EnforeSMSSending

        'Select sender profile first, if not given
        If SenderProfileId = 0 Then
            If Not SelectSenderProfile() Then Exit Sub
        End If
        If AutoSelectPort Then
            AutoSelectPortInThread()
        Else
            If SelectPort() Then
                QueryForm.SetText("Querying Port: " & Me.Port)
                QueryForm.Show()
                ' Lets the progress form paint before the port query starts.
                Application.DoEvents()
                QueryManualPort()
            End If
        End If
    End Sub


    Private WithEvents autoSelectForm As frmGetIMSI
    Private Sub AutoSelectPortInThread()
        autoSelectForm = frmGetIMSI.ShowMeForAutoSelect(SenderProfileName, SenderIMSI, SenderProfileDefaultPort)
    End Sub

    ''' <summary>
    ''' The form hands over its already connected CService, so SMSSendAll reuses it and does not
    ''' open a second one.
    ''' </summary>
    Private Sub autoSelectForm_Successfull(ByVal sender As Object, ByVal e As frmGetIMSI.SuccessfullEventArgs) Handles autoSelectForm.Successfull
        'SMS Sending connection is successfull
        Me.Port = e.DeviceInfo.Port
        srv = autoSelectForm.CurrentService
        DeviceConnections.Add(Me)

        If AutoSMSSEnding Then
            StartSendingSMSinThread()
        End If
    End Sub

    Private Sub QueryManualPort()
        ' Passes False for autoclose. The outcome comes back only through the Connected or Failed
        ' handler attached below.
        Dim pt As New PortTester(Me.Port, QueryForm, False)
        AddHandler pt.Connected, AddressOf ManualPort_Connected
        AddHandler pt.Failed, AddressOf ManualPort_Failed
        pt.Start()
    End Sub

    Private Sub ManualPort_Connected(ByVal sender As Object, ByVal e As PortTester.ConnectionSuccessfullEvtArgs)
        Me.Port = e.Port
        ' Add ignores an instance that is already listed, so a repeated success does not add a
        ' second menu entry.
        DeviceConnections.Add(Me)
        If Not QueryForm Is Nothing Then
            QueryForm.Close()
        End If
        If AutoSMSSEnding Then StartSendingSMSinThread()
    End Sub
    ''' <summary>
    ''' The query form stays open to show the error, and this instance is never added to
    ''' DeviceConnections.
    ''' </summary>
    Private Sub ManualPort_Failed(ByVal sender As Object, ByVal e As PortTester.ConnectionFailureEvtArgs)
        If Not QueryForm Is Nothing Then
            QueryForm.ShowError("Failed to connect: " & e.Port, e.ErrorMessage)
        End If
    End Sub

    Private Function SelectSenderProfile() As Boolean
        Dim spf As New frmSelectSP
        If spf.ShowDialog = DialogResult.OK Then
            GetSenderInfoFromProfileId(spf.SenderProfileId)
            ' The dialog's manual-ports checkbox sets the port mode for the later Connect call.
            Me.AutoSelectPort = Not spf.chkPortsManual.Checked  'If results auto, then set so
            Return True
        End If
        Return False
    End Function

    Public Sub GetSenderInfoFromProfileId(ByVal ProfileId As Integer)
        ' Only the first matching row is used. When no row matches, every sender field keeps its
        ' previous value, including a SenderProfileId of 0.
        Dim profileRows As DataRow() = SenderProfiles.AllItemsInMemory.Select("ProfileId=" & ProfileId)

        If profileRows.Length > 0 Then
            ' Each column is assigned by implicit conversion, so a DBNull value or a non-numeric
            ' value in an Integer column throws here.
            SenderId = profileRows(0)("SenderId")
            SenderProfileType = profileRows(0)("Type")
            SenderProfileId = profileRows(0)("ProfileId")
            SenderProfileName = profileRows(0)("Name")
            SenderIMSI = profileRows(0)("imsi")
            SenderBaud = profileRows(0)("Baudrate")
            SenderProfileDefaultPort = profileRows(0)("DefaultPort")
            SenderProfileSendingDelay = profileRows(0)("SMSSendingDelay")
        End If
    End Sub

    Private Function SelectPort() As Boolean
        'Show Port Selection form
        Dim MPF As New frmSelectPortManual
        If MPF.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Port = MPF.Port
            Return True
        End If
        Return False
    End Function

    Public Sub SendPendingSMS()
        StartSendingSMSinThread()
    End Sub

    Public Delegate Sub FailedMsgCallBackDelegate(ByVal msg As String)

    ''' <summary>
    ''' Called through Invoke from srv_QueryStatusChanged. It rebuilds the device menu so that the
    ''' connection already removed from the list disappears.
    ''' </summary>
    Friend Shared Sub ShowMsgFailed(ByVal msg As String)
        DeviceConnections.UpdateDeviceMenu()
    End Sub

    Private dtOutbox As DataTable
    Private senderThread As CallBackThread
    Private sendingForm As frmSendingSMS
    ''' <summary>
    ''' While a send is running, a second request only sets IsInQueue and returns; no second thread
    ''' or form is started until the running one closes.
    ''' </summary>
    Private Sub StartSendingSMSinThread()
        If IsSending Then
            ' SMSSendAll clears IsInQueue when it starts, so several requests made during one send
            ' collapse into a single follow-up send.
            IsInQueue = True
            Exit Sub 'Already sending
        End If

        sendingForm = New frmSendingSMS(Me)
        sendingForm.Show()
        ' The worker runs SMSSendAll, and each key it passes to UpdateUI arrives in SMSUpdateUI.
        senderThread = New CallBackThread(sendingForm, "a", AddressOf SMSSendAll, AddressOf SMSUpdateUI)
        senderThread.Start()
    End Sub


    ''' <summary>
    ''' The worker thread writes these progress values, and SMSUpdateUI reads them for the progress
    ''' display.
    ''' </summary>
    Private CurrentSendingIndex, TotalFailed, TotalSent As Integer
    Private TotalToBeSent As Integer
    Private CurrentSender, CurrentReceiver As String
    Private IsInQueue As Boolean = False
    Public WithEvents srv As CService
    Private Sub SMSSendAll()
        IsSending = True
        IsInQueue = False
        IsCancelledSending = False
        ' One command and one database action cover the whole batch. Both the failed-connect exit
        ' and the normal end call ActionDone.
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand()
        Database.ActionStart()
        ' The outbox is read once per send, so messages added during the send are picked up only
        ' by a later or queued send.
        dtOutbox = Outbox.GetBySenderProfile(SenderProfileId)
        TotalToBeSent = dtOutbox.Rows.Count

        Dim i As Integer = 0
        ' Reuses the service from auto-select or from an earlier send. A new one is created on the
        ' stored port and baud rate only when none exists.
        If srv Is Nothing Then srv = New CService(Me.Port, SenderBaud, "", "", PortTester.cNetwork)
        CurrentSendingIndex = 0
        TotalFailed = 0
        TotalSent = 0

        Try
            If Not srv.Connected Then srv.Connect()
        Catch ex As Exception
            ' The modem does not answer: the send ends here and the user is asked to reconnect. The
            ' service is dropped, so the next send opens the port that the reconnect chose.
            srv = Nothing
            IsSending = False
            Database.ActionDone()
            ' CLOSE is sent before DISCONNECTED, so the progress form is closed before the retry
            ' prompt appears.
            senderThread.UpdateUI("CLOSE", "")
            senderThread.UpdateUI("DISCONNECTED", "")
            Exit Sub
        End Try
        CurrentSender = SenderId
        For i = 0 To dtOutbox.Rows.Count - 1
            ' Cancellation is checked at the top of each row, after the SENDING update and after a
            ' successful send. A message already passed to SendMessage is therefore always saved
            ' first.
            If IsCancelledSending Then Exit For
            CurrentSendingIndex = i
            Dim row As DataRow = dtOutbox.Rows(i)
            CurrentReceiver = row("MobileReceiver")

            'SMS
            Dim sms As String = row("SMS")
            If Not VSLicenseManager.IsLicensed() Then
                If Not sms.EndsWith(" -SMS sent using SMS Frenzy Standard") Then
                    'Check so that multiple send does not add twice
                    sms += " -SMS sent using SMS Frenzy Standard"
                End If
            End If
            Dim m As New COutgoingMessage(CurrentReceiver, sms)
            m.FlashSms = Convert.ToBoolean(row("isflash"))
            m.StatusReport = Convert.ToBoolean(row("AskDeliveryReport"))
            ' ValidityPeriod and Encoding are narrowed to Int16, so a value outside -32768..32767
            ' raises an OverflowException.
            m.ValidityPeriod = Convert.ToInt16(row("ValidityPeriod"))
            m.Encoding = Convert.ToInt16(row("Encoding"))

            Dim StartedOn As Date = Now
            senderThread.UpdateUI("SENDING", "")
            If IsCancelledSending Then Exit For  'cancelled, do not proceed
            Try
                srv.SendMessage(m)

                'Save it as sent NOW
                Dim StopOn As TimeSpan = Now - StartedOn
                ' Stores the elapsed time in milliseconds. A send that takes 2.35 seconds is saved
                ' as 2350.
                Outbox.SaveAsSent(cmd, row("ID"), StartedOn, StopOn.TotalMilliseconds, Me.Port)
                TotalSent += 1
                If IsCancelledSending Then Exit For  'cancelled, do not proceed
                ' The delay follows only successful sends and counts down one second at a time. A
                ' delay of 3 sends WAITING 3, 2 and 1 over about three seconds, and cancellation
                ' is not checked until the countdown ends.
                If SenderProfileSendingDelay > 0 Then
                    Dim n As Integer = SenderProfileSendingDelay
                    Do While n >= 1
                        senderThread.UpdateUI("WAITING", n)
                        Threading.Thread.Sleep(1000)
                        n -= 1
                    Loop
                End If
            Catch ex As Exception
                'Save it as Failed NOW
                Outbox.SaveAsFailed(cmd, row("ID"), StartedOn, 0, Me.Port)
                TotalFailed += 1
            End Try
        Next
        ' Cleared before CLOSE reaches SMSUpdateUI, so a queued request starts a new send there
        ' instead of being queued again.
        IsSending = False
        ' Done before CLOSE, so a queued send started there keeps its own database action.
        Database.ActionDone()
        senderThread.UpdateUI("CLOSE", "")
    End Sub

    Private IsCancelledSending As Boolean
    Public Sub CancelSending()
        ' Only sets a flag. The worker sees it at its next check, so the current message and any
        ' running delay finish first.
        IsCancelledSending = True
    End Sub
    Public Sub Disconnect()
        If Not srv Is Nothing Then
            If srv.Connected Then srv.Disconnect()
        End If
    End Sub
    ''' <summary>
    ''' Handles each key that SMSSendAll passes to UpdateUI. SENT and FAILED are accepted but do
    ''' nothing.
    ''' </summary>
    Private Sub SMSUpdateUI(ByVal key As String, ByVal value As String)
        If sendingForm Is Nothing Then Exit Sub
        Select Case key
            Case "SENDING"
                sendingForm.ShowProgress(TotalToBeSent, CurrentSendingIndex, TotalSent, TotalFailed, CurrentSender, CurrentReceiver)
            Case "SENT"
            Case "FAILED"
            Case "WAITING"
                sendingForm.ShowWait(value)
            Case "CLOSE"
                sendingForm.Close()
                UIManager.CheckUpdatesForOutbox()
                ' A send asked for while this one ran starts now.
                If IsInQueue Then StartSendingSMSinThread()
            Case "DISCONNECTED"
                If MessageBox.Show("Seems to be disconnected. Retry?", "SMS Frenzy", MessageBoxButtons.RetryCancel) = Windows.Forms.DialogResult.Retry Then
                    ' The profile id is still set, so Connect skips the profile dialog and goes
                    ' straight to port selection.
                    Me.Connect()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The service may raise this event on a non-UI thread, so the menu update is sent to the main
    ''' form through Invoke when required.
    ''' </summary>
    Private Sub srv_QueryStatusChanged(ByVal sender As Object, ByVal e As QueryEventArgs) Handles srv.QueryStatusChanged
        Select Case e.Status
            Case QueryStatus.StatusError
                ' Removed from the list before the menu is rebuilt, so the rebuilt menu no longer
                ' shows this connection.
                DeviceConnections.Connections.Remove(Me)
                Dim msg As String = String.Format("{0} Disconnected.{1} -Reason: {2}", Me.SenderProfileName, vbCrLf, e.Message)
                If UIManager.MDIForm.InvokeRequired Then
                    UIManager.MDIForm.Invoke(New FailedMsgCallBackDelegate(AddressOf ShowMsgFailed), msg)
                Else
                    ShowMsgFailed(msg)
                End If
                Me.Disconnect()
        End Select
    End Sub
End Class
