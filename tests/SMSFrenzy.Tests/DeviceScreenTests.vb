''' <summary>
''' Sender profiles, connecting from the device menu, and sending the outbox through the modem
''' stand-in, whose modems.txt and sent.log lie in the test's data folder.
''' </summary>
Public Class DeviceScreenTests
    Inherits ScreenTest

    ''' <summary>
    ''' Suffix expected on every sent text; the send-log assertions append it.
    ''' </summary>
    Const Footer As String = " -SMS sent using SMS Frenzy Standard"
    ''' <summary>
    ''' Profile ids read back from the seeded rows, used to route outbox rows to a profile.
    ''' </summary>
    Private Shop, Home As Integer

    ''' <summary>
    ''' Data folder of the running test, where the modem list and the send log are read and written.
    ''' </summary>
    Private Shared ReadOnly Property Folder() As String
        Get
            Return CStr(AppDomain.CurrentDomain.GetData("DataDirectory"))
        End Get
    End Property

    ''' <summary>
    ''' Each line describes one modem in semicolon-separated fields, the first being the port and
    ''' the second the IMSI matched against profiles; writing no lines leaves no modem listed, which
    ''' the tests use to make a connected modem go away.
    ''' </summary>
    Private Shared Sub ListModems(ByVal ParamArray lines() As String)
        File.WriteAllLines(Path.Combine(Folder, "modems.txt"), lines)
    End Sub

    ''' <summary>
    ''' Log lines are tab-separated; fields 1, 2 and 7 give port, receiver and text, e.g. "COM7
    ''' 0501111111 one" plus the footer. A missing log means nothing was sent.
    ''' </summary>
    Private Shared Function SentLog() As String()
        Dim log As String = Path.Combine(Folder, "sent.log")
        If Not File.Exists(log) Then Return New String() {}
        Return File.ReadAllLines(log).Select(Function(l) l.Split(ControlChars.Tab)(1) & " " & l.Split(ControlChars.Tab)(2) & " " & l.Split(ControlChars.Tab)(7)).ToArray()
    End Function

    ''' <summary>
    ''' Each profile points at one listed modem by IMSI and default port; rows come back in insert
    ''' order, so rows 0 and 1 are the two profiles, and the last argument is the sending delay,
    ''' raised later through Update.
    ''' </summary>
    Protected Overrides Sub Seed()
        ListModems("COM7;404010000000001;Huawei;E173;SN1;11.0;20;90;+919800000001",
                   "COM8;404010000000002;ZTE;MF100;SN2;2.0;15;80;+919800000002")
        SenderProfiles.AddNew("Shop", 1, "SHOP", "", "", "E173", "115200", 0, "Huawei", "404010000000001", "COM7", "0")
        SenderProfiles.AddNew("Home", 1, "HOME", "", "", "MF100", "115200", 0, "ZTE", "404010000000002", "COM8", "0")
        Shop = CInt(SenderProfiles.AllItemsInMemory.Rows(0)("ProfileId"))
        Home = CInt(SenderProfiles.AllItemsInMemory.Rows(1)("ProfileId"))
    End Sub

    ''' <summary>
    ''' Connect from the device menu, choosing the profile in the dialog.
    ''' </summary>
    Private Sub ConnectFromMenu(ByVal profile As String, Optional ByVal manualPort As String = Nothing)
        ' Both answerers are registered before the click; the port dialog opens only when the
        ' manual-port box is checked, so otherwise its answerer stays unused.
        Using profileDialog = FormAnswerer.Answer(Of frmSelectSP)(Sub(f)
                                                      f.lstProfiles.SelectedItem = profile
                                                      f.chkPortsManual.Checked = manualPort IsNot Nothing
                                                      f.btnOk.PerformClick()
                                                  End Sub),
              portDialog = FormAnswerer.Answer(Of frmSelectPortManual)(Sub(f)
                                                              f.lstPorts.Text = manualPort
                                                              f.btnOk.PerformClick()
                                                          End Sub)
            ' Connect is found by its text because the drop-down also holds one item per live
            ' connection.
            Main.tsdConnections.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Connect").PerformClick()
        End Using
    End Sub

    Private Function Connections() As String()
        ' Connection entries are told apart from the fixed commands by having a Tag.
        Return Main.tsdConnections.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(i) i.Tag IsNot Nothing).Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub SenderProfilesAreAddedFromAModemsDetailsEditedAndDeleted()
        Main.SenderProfilesToolStripMenuItem.PerformClick()
        Dim p As frmManageSenderProfiles = Child(Of frmManageSenderProfiles)()
        p.txtName.Text = "Office"
        p.txtSenderId.Text = "OFFICE"
        p.lstDefaultPort.Text = "COM8"
        p.nudDelay.Value = 3
        ' Reading the port queries the modem in the background, hence the wait; IMSI, model and
        ' maker come from the COM8 line of the modem list.
        p.btnReadPort.PerformClick()
        Assert.True(WaitFor(Function() p.txtIMSI.Text <> ""))
        Assert.Equal({"404010000000002", "MF100", "ZTE"}, {p.txtIMSI.Text, p.txtModel.Text, p.txtManufacturer.Text})
        p.btnAdd.PerformClick()
        p.btnClear.PerformClick()
        Assert.Equal({"", "", "", ""}, {p.txtName.Text, p.txtSenderId.Text, p.txtIMSI.Text, p.lstDefaultPort.Text})

        p.lstList.SelectedIndex = p.lstList.Items.IndexOf("Office")
        p.txtName.Text = "Office 2"
        p.btnUpdate.PerformClick()
        Dim row As DataRow = SenderProfiles.AllItemsInMemory.Select("Name='Office 2'")(0)
        ' Fields not retyped survive the update: delay 3 set before Add and the default baud rate
        ' 115200.
        Assert.Equal({"OFFICE", "COM8", "404010000000002", "3", "115200"}, {CStr(row("SenderId")), CStr(row("DefaultPort")), CStr(row("imsi")), CStr(row("SMSSendingDelay")), CStr(row("Baudrate"))})

        ' The list keeps insertion order, so index 0 is the first seeded profile.
        p.lstList.SelectedIndex = 0
        p.btnDelete.PerformClick()
        Assert.Equal({"Home", "Office 2"}, p.lstList.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub ConnectFindsTheProfilesModemRefusesASecondDeviceAndDisconnects()
        ' Without a manual port, the port whose modem IMSI matches the profile is chosen, COM7
        ' here.
        ConnectFromMenu("Shop")
        Assert.True(WaitFor(Function() Main.tsdConnections.Text = "1 Active Connection(s)"))
        Assert.Equal({"Shop at COM7"}, Connections())

        ' A second connection is refused with a message, which is captured while the first
        ' connection stays.
        Using box As New MessageBoxAnswerer(DialogResult.OK)
            ConnectFromMenu("Home")
            Assert.Equal({"You can not Connect more than one devices in Standard Edition."}, box.Texts)
        End Using
        Assert.Equal({"Shop at COM7"}, Connections())

        ' The connection entry opens its details form, whose Disconnect empties both the menu
        ' count and DeviceConnections.
        Using FormAnswerer.Answer(Of frmDeviceDetails)(Sub(f) f.btnDisconnect.PerformClick())
            Main.tsdConnections.DropDownItems(0).PerformClick()
        End Using
        Assert.Equal("0 Active Connection(s)", Main.tsdConnections.Text)
        Assert.Empty(DeviceConnections.Connections)
    End Sub

    <Fact>
    Public Sub APortWithoutTheModemConnectsNothing()
        ' A modem entry whose driver key is missing leaves the port lists as they are.
        Const entry As String = "SYSTEM\ControlSet001\Enum\Root\MODEM\SMSFrenzyTests"
        ' The entry is written under the local-machine hive and removed in Finally even if
        ' connecting throws.
        Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(entry)
            key.SetValue("FriendlyName", "Missing Driver Modem")
            key.SetValue("Driver", "{4d36e96d-e325-11ce-bfc1-08002be10318}\SMSFrenzyTests")
        End Using
        Try
            ' COM5 is given by hand and has no listed modem, so the query form reports the
            ' failure.
            ConnectFromMenu("Home", "COM5")
        Finally
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(entry)
        End Try
        Dim query As frmQueryModem = Application.OpenForms.OfType(Of frmQueryModem)().Single()
        Assert.True(WaitFor(Function() query.lblTitle.Text = "Failed to connect: COM5"))
        Assert.Contains("COM5", query.lblMessage.Text)
        query.Close()

        ' Auto-select: the default port holds another profile's modem.
        ListModems("COM8;404010000000001;Huawei;E173;SN1;11.0;20;90;+919800000001")
        ' The default port now answers with the other profile's IMSI, so the search ends with
        ' Cancel turned into Close and nothing connects.
        ConnectFromMenu("Home")
        Dim search As frmGetIMSI = Application.OpenForms.OfType(Of frmGetIMSI)().Single()
        Assert.True(WaitFor(Function() search.btnCancel.Text = "&Close"))
        search.btnCancel.PerformClick()
        Assert.Equal("0 Active Connection(s)", Main.tsdConnections.Text)
    End Sub

    <Fact>
    Public Sub StartSendingSendsTheProfilesRowsOnceWithTheFooterAndMarksRefusedOnesFailed()
        ' Three rows for the first profile, one of them added with a time, and one for the second;
        ' only the first profile's rows are sent, and Update sets its delay to 1, shown as
        ' "waiting 1".
        Outbox.Import("one", "SHOP", "0501111111", False, 4, 0, False, Shop)
        Outbox.Import("bad", "SHOP", "not-a-number", False, 4, 0, False, Shop)
        Outbox.Import("home", "HOME", "0502222222", False, 4, 0, False, Home)
        Dim cmd = Database.GetCommand()
        Database.ActionStart()
        Outbox.Add(cmd, "two", 0, "SHOP", "0503333333", False, 4, 0, False, Shop, Now)
        Database.ActionDone()
        SenderProfiles.Update(Shop, "Shop", 1, "SHOP", "", "", "E173", "115200", 0, "Huawei", "404010000000001", "COM7", 1)

        Main.OutboxToolStripMenuItem.PerformClick()
        Dim o As frmOutbox = Child(Of frmOutbox)()
        ' Index 1 of the profile filter is the first profile; the profile dialog is accepted with
        ' its default choice.
        o.lstSP.SelectedIndex = 1
        Dim waits As New HashSet(Of String)
        Using FormAnswerer.Answer(Of frmSelectSP)(Sub(f) f.btnOk.PerformClick())
            o.btnStartSending.PerformClick()
            ' Wait labels are sampled on every poll because the sending form closes when done;
            ' polling ends once two sent rows exist and no sending form is open.
            Assert.True(WaitFor(Function()
                                    For Each s As frmSendingSMS In Application.OpenForms.OfType(Of frmSendingSMS)()
                                        waits.Add(s.lblWait.Text)
                                    Next
                                    Return SentSMS.GetAll().Rows.Count = 2 AndAlso Not Application.OpenForms.OfType(Of frmSendingSMS)().Any()
                                End Function))
        End Using

        Assert.Contains("waiting 1", waits)
        ' Both sides are sorted so log order does not matter.
        Assert.Equal({"COM7 0501111111 one" & Footer, "COM7 0503333333 two" & Footer}, SentLog().OrderBy(Function(s) s).ToArray())
        Dim sent As DataRow = SentSMS.GetAll().Select("MobileReceiver='0501111111'")(0)
        Assert.Equal({CInt(SMS.Status.Sent).ToString(), "COM7"}, {CStr(sent("Status")), CStr(sent("Port"))})
        ' The refused number stays in the outbox marked Failed and is the only row the grid still
        ' shows.
        Dim pending As DataTable = Outbox.GetBySenderProfile(Shop)
        Assert.Equal(CInt(SMS.Status.Failed), CInt(pending.Rows.Cast(Of DataRow).Single()("Status")))
        Assert.Equal({"bad"}, Shown(o.gvSMS, "SMS"))
    End Sub

    <Fact>
    Public Sub AModemThatDoesNotAnswerEndsTheSendAndALaterSendGoesOut()
        Outbox.Import("one", "SHOP", "0501111111", False, 4, 0, False, Shop)
        ConnectFromMenu("Shop", "COM7")
        Assert.True(WaitFor(Function() DeviceConnections.Connections.Count = 1))

        ' Emptying the modem list makes the connected modem stop answering; cancelling the retry
        ' prompt ends the send with no sending form left, and restoring the line lets the next
        ' send go out.
        ListModems()
        Using box As New MessageBoxAnswerer(DialogResult.Cancel)
            DeviceConnections.Connect(True, Shop)
            Assert.True(WaitFor(Function() box.Texts.Count = 1))
            Assert.Equal({"Seems to be disconnected. Retry?"}, box.Texts)
        End Using
        Assert.False(Application.OpenForms.OfType(Of frmSendingSMS)().Any())

        ListModems("COM7;404010000000001;Huawei;E173;SN1;11.0;20;90;+919800000001")
        DeviceConnections.Connect(True, Shop)
        Assert.True(WaitFor(Function() SentLog().Length = 1 AndAlso Not Application.OpenForms.OfType(Of frmSendingSMS)().Any()))
    End Sub

    <Fact>
    Public Sub CancelStopsBeforeTheNextRowAndAModemThatGoesAwayDropsTheConnection()
        For Each mobile As String In {"0501", "0502", "0503"}
            Outbox.Import("to " & mobile, "SHOP", mobile, False, 4, 0, False, Shop)
        Next
        ' Delay 2 leaves time to press Cancel while waiting after the first row, so one row is
        ' sent and two stay.
        SenderProfiles.Update(Shop, "Shop", 1, "SHOP", "", "", "E173", "115200", 0, "Huawei", "404010000000001", "COM7", 2)
        ConnectFromMenu("Shop")
        Assert.True(WaitFor(Function() DeviceConnections.Connections.Count = 1))

        DeviceConnections.Connect(True, Shop)
        Dim sending As frmSendingSMS = Application.OpenForms.OfType(Of frmSendingSMS)().Single()
        Assert.True(WaitFor(Function() sending.lblWait.Text.StartsWith("waiting")))
        sending.btnCancel.PerformClick()
        Assert.True(WaitFor(Function() sending.IsDisposed))
        Assert.Equal(1, SentLog().Length)
        Assert.Equal(2, Outbox.GetCount())

        ' With the modem gone, this send drops the connection and marks the next row Failed.
        ListModems()
        DeviceConnections.Connect(True, Shop)
        Assert.True(WaitFor(Function() Main.tsdConnections.Text = "0 Active Connection(s)"))
        Assert.True(WaitFor(Function() Not Application.OpenForms.OfType(Of frmSendingSMS)().Any()))
        Assert.Equal(CInt(SMS.Status.Failed), CInt(Outbox.GetBySenderProfile(Shop).Rows(0)("Status")))
    End Sub
End Class
