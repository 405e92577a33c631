''' <summary>
''' Drafts, outbox, sent items, templates, auto-text and the dashboard's links, driven as a user
''' does, with Work Offline checked so nothing connects.
''' </summary>
Public Class MessageListScreenTests
    Inherits ScreenTest

    Const Footer As String = " -SMS sent using SMS Frenzy Standard"
    ''' <summary>
    ''' Filled by Seed, which runs inside ScreenTest's constructor; VB runs this class's field
    ''' initialisers only after that constructor, so these fields must have none or the seeded ids
    ''' would be overwritten.
    ''' </summary>
    Private Shop, Home, Friends, Ann As Integer

    Protected Overrides Sub Seed()
        SenderProfiles.AddNew("Shop", 1, "SHOP", "", "", "", "115200", 0, "", "404001", "", "0")
        SenderProfiles.AddNew("Home", 1, "HOME", "", "", "", "115200", 0, "", "404002", "", "0")
        ' Profiles are cached in id order, so rows 0 and 1 are Shop and Home.
        Shop = CInt(SenderProfiles.AllItemsInMemory.Rows(0)("ProfileId"))
        Home = CInt(SenderProfiles.AllItemsInMemory.Rows(1)("ProfileId"))
        DistributionList.Add("Friends")
        Friends = CInt(DistributionList.AllItemsInMemory.Rows(0)("Id"))
        ' Born twenty years ago today, so Ann and not Bob is the dashboard's birthday; both are on
        ' Friends.
        Contact.Add("Ann", "Lee", "0501111111", "", "", "", "", "", "", "", Friends, Now.Date.AddYears(-20), Nothing, True)
        Contact.Add("Bob", "Roy", "0502222222", "", "", "", "", "", "", "", Friends, Nothing, Nothing, True)
        Ann = CInt(Contact.GetAll().Select("FirstName='Ann'")(0)("Id"))
    End Sub

    Private Function Outboxed() As String()
        ' Sorted so that tests compare outbox texts whatever the row order.
        Return Outbox.GetAll().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SMS"))).OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub DraftsAreFilteredSearchedEditedDeletedAndSent()
        Dim cmd = Database.GetCommand()
        Database.ActionStart()
        Drafts.Add(cmd, "Hi <FirstName>", Ann, "SHOP", "0501111111", False, 4, 0, False, 0, Shop)
        Drafts.Add(cmd, "Party", 0, "SHOP", "", False, 4, 0, False, Friends, Shop)
        Drafts.Add(cmd, "Other", 0, "HOME", "0509999999", False, 4, 0, False, 0, Home)
        Database.ActionDone()
        ' Work Offline makes sending queue messages without opening a device connection, which is
        ' checked at the end.
        Main.WorkOfflineToolStripMenuItem.Checked = True
        Main.DraftsToolStripMenuItem.PerformClick()
        Dim f As frmDrafts = Child(Of frmDrafts)()

        ' Index 1 picks the Shop profile, so the Home draft is hidden.
        f.lstSP.SelectedIndex = 1
        Assert.Equal({"Hi <FirstName>", "Party"}, Shown(f.gvSMS, "SMS"))
        ' Search stays within the profile: "Other" also contains r but is still hidden.
        f.txtSearch.Text = "r"
        Assert.Equal({"Hi <FirstName>", "Party"}, Shown(f.gvSMS, "SMS"))
        f.txtSearch.Text = ""
        f.lstSP.SelectedIndex = 0
        ' Search ignores case: "PART" finds only Party.
        f.txtSearch.Text = "PART"
        Assert.Equal({"Party"}, Shown(f.gvSMS, "SMS"))
        f.txtSearch.Text = ""

        ' Column 3 of the drafts grid holds the message text.
        SelectRows(f.gvSMS, 3, "Hi <FirstName>")
        f.EditToolStripMenuItem.PerformClick()
        Dim c As frmComposeSMS = Child(Of frmComposeSMS)()
        c.txtSMS.Text = "Hello <FirstName>"
        c.btnSaveDraft.PerformClick()
        ' The grid reloads when the screen is activated again, which shows the saved edit.
        f.Activate()
        Application.DoEvents()
        Assert.Equal({"Hello <FirstName>", "Other", "Party"}, Shown(f.gvSMS, "SMS"))

        SelectRows(f.gvSMS, 3, "Other")
        Using New MessageBoxAnswerer(DialogResult.Yes)
            f.DeleteToolStripMenuItem.PerformClick()
        End Using
        SelectRows(f.gvSMS, 3, "Party")
        ' A copy of the Friends draft goes to both list members, giving two outbox rows, and the
        ' draft stays.
        f.SendACopyToolStripMenuItem.PerformClick()
        Assert.Equal({"Party" & Footer, "Party" & Footer}, Outboxed())
        SelectRows(f.gvSMS, 3, "Hello <FirstName>")
        ' Sending expands the placeholder for Ann and removes the draft, which leaves only Party.
        f.btnSendSMS.PerformClick()
        Assert.Equal({"Hello Ann" & Footer, "Party" & Footer, "Party" & Footer}, Outboxed())
        Assert.Equal({"Party"}, Drafts.GetAll().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SMS"))).ToArray())
        Assert.Empty(DeviceConnections.Connections)
    End Sub

    <Fact>
    Public Sub OutboxIsFilteredSearchedEditedAndDeleted()
        Outbox.Import("one", "SHOP", "0501111111", False, 4, 0, False, Shop)
        Outbox.Import("two", "HOME", "0509999999", False, 4, 0, False, Home)
        Main.OutboxToolStripMenuItem.PerformClick()
        Dim o As frmOutbox = Child(Of frmOutbox)()

        ' Index 2 is Home, so "o" is then searched only in Home's message.
        o.lstSP.SelectedIndex = 2
        Assert.Equal({"two"}, Shown(o.gvSMS, "SMS"))
        o.txtSearch.Text = "o"
        Assert.Equal({"two"}, Shown(o.gvSMS, "SMS"))
        o.txtSearch.Text = ""
        o.lstSP.SelectedIndex = 0
        ' "ON" matches "one" but not "two".
        o.txtSearch.Text = "ON"
        Assert.Equal({"one"}, Shown(o.gvSMS, "SMS"))
        o.txtSearch.Text = ""

        ' Column 4 of the outbox grid holds the message text.
        SelectRows(o.gvSMS, 4, "one")
        o.EditToolStripMenuItem.PerformClick()
        Dim c As frmComposeSMS = Child(Of frmComposeSMS)()
        c.txtSMS.Text = "uno"
        ' Saving from a compose screen opened on an outbox row changes that row in the outbox.
        c.btnSaveDraft.PerformClick()
        Assert.Equal({"two", "uno"}, Outboxed())

        o.Activate()
        Application.DoEvents()
        SelectRows(o.gvSMS, 4, "two")
        Using New MessageBoxAnswerer(DialogResult.Yes)
            o.DeleteToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"uno"}, Outboxed())
        Assert.Equal({"uno"}, Shown(o.gvSMS, "SMS"))
    End Sub

    <Fact>
    Public Sub SentItemsShowTheContactAndSecondsAndAreSearchedAndDeleted()
        Dim cmd = Database.GetCommand()
        Database.ActionStart()
        Outbox.Add(cmd, "to Ann", Ann, "SHOP", "0501111111", False, 4, 0, False, Shop, Now)
        Outbox.Add(cmd, "to a number", 0, "SHOP", "0509999999", False, 4, 0, False, Shop, Now)
        ' Copied to a list first, since each SaveAsSent removes its row from the outbox.
        For Each r As DataRow In Outbox.GetAll().Rows.Cast(Of DataRow).ToList()
            Outbox.SaveAsSent(cmd, CInt(r("ID")), Now, 1500, "/dev/ttyS0")
        Next
        Database.ActionDone()

        Main.SentSMSToolStripMenuItem.PerformClick()
        Dim s As frmSentSMS = Child(Of frmSentSMS)()
        ' The To column shows the contact's first name when there is a contact and the number
        ' otherwise; the 1500 taken shows as 1.5 seconds.
        Assert.Equal({"0509999999", "Ann"}, Shown(s.gvSMS, "ToColumn"))
        Assert.Equal({"1.5", "1.5"}, Shown(s.gvSMS, "SentTimeTakenColumn"))
        ' Search matches the contact name whatever its case.
        s.txtSearch.Text = "ann"
        Assert.Equal({"Ann"}, Shown(s.gvSMS, "ToColumn"))
        s.txtSearch.Text = ""

        ' Column 2 of the sent grid holds the stored text, footer included.
        SelectRows(s.gvSMS, 2, "to Ann" & Footer)
        Using New MessageBoxAnswerer(DialogResult.Yes)
            s.btnDelete.PerformClick()
        End Using
        Assert.Equal({"0509999999"}, Shown(s.gvSMS, "ToColumn"))
        Assert.Equal(1, SentSMS.GetAll().Rows.Count)
    End Sub

    <Fact>
    Public Sub TemplatesFormAddsUpdatesDeletesAndRefusesReadOnlyTemplates()
        Dim cmd = Database.GetCommand()
        ' A read-only template goes in by SQL, and GetAll reloads the cache so the form lists it.
        cmd.CommandText = "Insert Into Templates(Title,Body,IsReadonly) values('Fixed','x',True)"
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        Database.ActionDone()
        Templates.GetAll()

        Main.TemplatesToolStripMenuItem.PerformClick()
        Dim t As frmManageTemplates = Child(Of frmManageTemplates)()
        t.txtTemplateName.Text = "Promo"
        t.txtSMS.Text = "50% off"
        t.btnAdd.PerformClick()
        t.lstList.SelectedIndex = t.lstList.Items.IndexOf("Promo")
        t.txtSMS.Text = "60% off"
        t.btnUpdate.PerformClick()
        Assert.Equal("60% off", Templates.AllItemsInMemory.Select("Title='Promo'")(0)("Body"))
        ' A Cyrillic letter switches the encoding label to Unicode.
        t.txtSMS.Text = "Cyrillic " & ChrW(&H416)
        Assert.Equal("Unicode Encoding", t.lblEncoding.Text)

        t.lstList.SelectedIndex = t.lstList.Items.IndexOf("Fixed")
        ' Deleting the read-only template is refused with a message box, and the template stays in
        ' the list.
        Using New MessageBoxAnswerer(DialogResult.OK)
            t.btnDelete.PerformClick()
        End Using
        t.lstList.SelectedIndex = t.lstList.Items.IndexOf("Promo")
        ' No answerer is active here, so this deletion must not show a message box.
        t.btnDelete.PerformClick()
        Assert.Equal({"Fixed"}, t.lstList.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub AutoTextFormAddsUpdatesDeletesAndRefusesSystemItems()
        Main.AutoTextToolStripMenuItem.PerformClick()
        Dim a As frmManageAutoText = Child(Of frmManageAutoText)()
        a.txtTitle.Text = "Greeting"
        a.txtRawData.Text = "Dear "
        ' The caret goes at the end, where choosing a list item inserts its placeholder: "Dear "
        ' becomes "Dear <FirstName>".
        a.txtRawData.Select(a.txtRawData.Text.Length, 0)
        a.lstRawData.SelectedIndex = 1
        Assert.Equal("Dear <FirstName>", a.txtRawData.Text)
        a.btnAdd.PerformClick()
        a.lstList.SelectedIndex = a.lstList.Items.IndexOf("Greeting")
        a.txtAlternateText.Text = "Dear customer"
        a.btnUpdate.PerformClick()
        Assert.Equal("Dear customer", AutoText.AllItemsInMemory.Select("Title='Greeting'")(0)("AlternateText"))

        ' City is a system item, so deleting it is refused with a message box.
        a.lstList.SelectedIndex = a.lstList.Items.IndexOf("City")
        Using New MessageBoxAnswerer(DialogResult.OK)
            a.btnDelete.PerformClick()
        End Using
        a.lstList.SelectedIndex = a.lstList.Items.IndexOf("Greeting")
        a.btnDelete.PerformClick()
        ' Back to the ten items listed before Greeting was added, City among them.
        Assert.Equal(10, a.lstList.Items.Count)
        Assert.Contains("City", a.lstList.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub DashboardLinksOpenComposeForTodaysBirthdaysAndTheOutbox()
        Templates.AddUser("Birthday", "Happy birthday <FirstName>")
        Outbox.Import("pending", "SHOP", "0509999999", False, 4, 0, False, Shop)
        ' Going back to the dashboard from another screen counts the new message.
        frmDrafts.ShowMe()
        Main.DashboardToolStripMenuItem.PerformClick()
        Dim dash As frmDashboard = Child(Of frmDashboard)()
        dash.Activate()
        ' The link shows once the dashboard has counted the outbox, so it is polled for up to
        ' WaitFor's default 20 seconds.
        Assert.True(WaitFor(Function() dash.lbnTillDateSMS.Visible))

        ' The birthday link composes to today's birthdays with the Birthday template's body.
        Raise(dash.lbnBirthDay, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(dash.lbnBirthDay.Links(0)))
        Dim c As frmComposeSMS = Child(Of frmComposeSMS)()
        Assert.Equal({"Ann (0501111111)"}, Receivers(c))
        Assert.Equal("Happy birthday <FirstName>", c.txtSMS.Text)

        ' The pending-count link opens the outbox.
        Raise(dash.lbnTillDateSMS, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(dash.lbnTillDateSMS.Links(0)))
        Assert.Equal({"pending"}, Shown(Child(Of frmOutbox)().gvSMS, "SMS"))

        ' "Send SMS" connects a profile to send its pending messages.
        Dim asked As Boolean
        ' Cancelling the profile choice keeps the link from connecting; asked proves the choice
        ' was shown.
        Using FormAnswerer.Answer(Of frmSelectSP)(Sub(f)
                                                      asked = True
                                                      f.btnCancel.PerformClick()
                                                  End Sub)
            Raise(dash.lbnSendSMS, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(dash.lbnSendSMS.Links(0)))
        End Using
        Assert.True(asked)
    End Sub
End Class
