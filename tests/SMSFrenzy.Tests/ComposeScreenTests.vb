''' <summary>
''' The compose form driven as a user does, with Work Offline checked so nothing connects.
''' </summary>
Public Class ComposeScreenTests
    Inherits ScreenTest

    ''' <summary>
    ''' Every text put in the outbox ends with this footer, as the expected strings of the send test
    ''' show.
    ''' </summary>
    Const Footer As String = " -SMS sent using SMS Frenzy Standard"

    ''' <summary>
    ''' Shop, of type 1, is the only profile compose can use, so every sent or saved message is
    ''' expected to carry sender id SHOP. Ann and Bob are members of Friends, so a message to that
    ''' list becomes one message each.
    ''' </summary>
    Protected Overrides Sub Seed()
        ' A profile of a type that compose does not list comes first.
        SenderProfiles.AddNew("Web", 2, "WEB", "", "", "", "115200", 0, "", "", "", "0")
        SenderProfiles.AddNew("Shop", 1, "SHOP", "", "", "", "115200", 0, "", "404001", "", "0")
        DistributionList.Add("Friends")
        ' Friends is the only list, so row 0 of the lists is its row.
        Dim friends As Integer = CInt(DistributionList.AllItemsInMemory.Rows(0)("Id"))
        Contact.Add("Ann", "Lee", "0501111111", "", "Pune", "", "", "", "", "", friends, Nothing, Nothing, True)
        Contact.Add("Bob", "Roy", "0502222222", "", "Goa", "", "", "", "", "", friends, Nothing, Nothing, True)
        Templates.AddUser("Birthday", "Happy birthday <FirstName>")
    End Sub

    Private Function Compose() As frmComposeSMS
        ' Work Offline is checked before the form is shown, so a send only fills the outbox; the
        ' send test checks that no device connection appears.
        Main.WorkOfflineToolStripMenuItem.Checked = True
        Return frmComposeSMS.ShowMe()
    End Function

    Private Sub TypeMobiles(ByVal c As frmComposeSMS, ByVal mobiles As String)
        c.txtMobiles.Text = mobiles
        ' Raising a key press of Enter (char 13) is what turns the typed text into receivers.
        Raise(c.txtMobiles, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    <Fact>
    Public Sub ReceiversComeFromTypingPastingAndListsAndDuplicatesGo()
        Dim c As frmComposeSMS = Compose()
        TypeMobiles(c, "0501234567,0507654321")
        Clipboard.SetText("0501234567" & vbCrLf & "0509 999 999")
        c.PasteToolStripMenuItem.PerformClick()
        c.lstDL.SelectedIndex = 1
        ' The pasted text is split at its line break and its spaces are dropped ("0509 999 999"
        ' gives "0509999999"). Duplicates stay until they are removed, and picking lstDL index 1
        ' adds "List: Friends".
        Assert.Equal({"0501234567", "0507654321", "0501234567", "0509999999", "List: Friends"}, Receivers(c))

        c.RemoveDuplicatesToolStripMenuItem.PerformClick()
        ' The first "0501234567" goes and the later one stays, and the other items keep their
        ' order.
        Assert.Equal({"0507654321", "0501234567", "0509999999", "List: Friends"}, Receivers(c))

        c.lstReceivers.ClearSelected()
        c.lstReceivers.SetSelected(0, True)
        c.lstReceivers.SetSelected(2, True)
        ' Indexes 0 and 2 are "0507654321" and "0509999999", so removing them leaves the other
        ' two.
        c.RemoveSelectedToolStripMenuItem.PerformClick()
        Assert.Equal({"0501234567", "List: Friends"}, Receivers(c))
    End Sub

    <Fact>
    Public Sub TemplatesReplaceTheTextAutoTextGoesInAtTheCaretAndTheCountersFollow()
        Dim c As frmComposeSMS = Compose()
        ' Birthday is the only user template, so item 0 applies it and replaces the whole text.
        c.cmnTemplates.Items(0).PerformClick()
        Assert.Equal("Happy birthday <FirstName>", c.txtSMS.Text)

        ' With the caret at 0, <City> goes in front. The caret is then moved to the end, and item
        ' 4 of the Closing submenu appends "Regards,".
        c.txtSMS.Select(0, 0)
        c.ContactsToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "City").PerformClick()
        c.txtSMS.Select(c.txtSMS.Text.Length, 0)
        DirectCast(c.cmnAutoText.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Closing"), ToolStripMenuItem).DropDownItems(4).PerformClick()
        Assert.Equal("<City>Happy birthday <FirstName>Regards,", c.txtSMS.Text)

        ' A new user item reaches the menu when the form is activated again.
        AutoText.AddUser("Sign", " -- Shop", "")
        ' The new AutoText item shows in the menu only after another form is shown and compose is
        ' activated again.
        frmDrafts.ShowMe()
        c.Activate()
        Application.DoEvents()
        c.UserToolStripMenuItem.DropDownItems(0).PerformClick()
        Assert.EndsWith("Regards, -- Shop", c.txtSMS.Text)

        ' 161 characters is one more than the 160 that a single 7-bit message holds, so the text
        ' needs 2 SMS.
        c.txtSMS.Text = New String("a"c, 161)
        Assert.Equal("161 Characters", c.lblCharCount.Text)
        Assert.Equal("2 SMS", c.lblSMSFragments.Text)
        Assert.Equal("7-Bit(GSM) Encoding", c.lblEncoding.Text)
        c.txtSMS.Text = "Café"
        Assert.Equal("8-Bit(Octet) Encoding", c.lblEncoding.Text)
        ' The Devanagari letter U+0939 moves the label from 8-bit to Unicode.
        c.txtSMS.Text = "Café " & ChrW(&H939)
        Assert.Equal("Unicode Encoding", c.lblEncoding.Text)
    End Sub

    <Fact>
    Public Sub SaveAsDraftKeepsOneDraftPerReceiverAndTheListWhole()
        Dim c As frmComposeSMS = Compose()
        TypeMobiles(c, "0509999999")
        c.lstDL.SelectedIndex = 1
        c.txtSMS.Text = "Hi <FirstName>"
        c.btnSaveDraft.PerformClick()

        Dim saved As DataTable = Drafts.GetAll()
        Assert.Equal(2, saved.Rows.Count)
        ' The typed mobile is saved as a draft with DLId 0. The list is saved whole as a single
        ' draft that keeps its name, rather than one draft per member.
        Assert.Equal("0509999999", saved.Rows(0)("MobileReceiver"))
        Assert.Equal(0, CInt(saved.Rows(0)("DLId")))
        Assert.Equal("Friends", saved.Rows(1)("DLName"))
        Assert.Equal("Hi <FirstName>", saved.Rows(1)("SMS"))
        Assert.Equal({"SHOP", "Shop"}, {CStr(saved.Rows(0)("SenderId")), CStr(SenderProfiles.AllItemsInMemory.Select("ProfileId=" & saved.Rows(0)("SenderProfileId"))(0)("Name"))})
        Application.DoEvents()
        ' Saving closes the form, which is only seen once the message queue has run.
        Assert.Empty(Main.MdiChildren.OfType(Of frmComposeSMS)())
    End Sub

    <Fact>
    Public Sub SendPutsOneOutboxRowPerMemberWithItsFieldsAndStaysOffline()
        Dim c As frmComposeSMS = Compose()
        TypeMobiles(c, "0509999999")
        c.lstDL.SelectedIndex = 1
        c.txtSMS.Text = "Hi <FirstName>"
        c.btnOutbox.PerformClick()

        ' The rows are sorted so that insertion order does not matter. List members get
        ' <FirstName> filled in, while the typed mobile matches no contact and keeps the
        ' placeholder.
        Dim texts As String() = Outbox.GetAll().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SenderId") & ":" & r("MobileReceiver") & ":" & r("SMS"))).OrderBy(Function(s) s).ToArray()
        Assert.Equal({"SHOP:0501111111:Hi Ann" & Footer, "SHOP:0502222222:Hi Bob" & Footer, "SHOP:0509999999:Hi <FirstName>" & Footer}, texts)
        Assert.Empty(DeviceConnections.Connections)
        Assert.Empty(Application.OpenForms.OfType(Of frmSelectSP)())
    End Sub

    <Fact>
    Public Sub NoReceiverOrNoSenderProfileIsRefused()
        Dim c As frmComposeSMS = Compose()
        c.txtSMS.Text = "Hi"
        ' The answerer clicks OK on each message box and records its text.
        Using box As New MessageBoxAnswerer(DialogResult.OK)
            c.btnOutbox.PerformClick()
            Assert.Equal({"Please, add at least one recepient."}, box.Texts)
        End Using

        ' Deleting Shop leaves only Web, which compose does not list. After reactivation, saving a
        ' draft is therefore refused even though a receiver is set.
        SenderProfiles.Delete(CStr(SenderProfiles.AllItemsInMemory.Select("Name='Shop'")(0)("ProfileId")))
        frmDrafts.ShowMe()
        c.Activate()
        Application.DoEvents()
        TypeMobiles(c, "0509999999")
        Using box As New MessageBoxAnswerer(DialogResult.OK)
            c.btnSaveDraft.PerformClick()
            Assert.Equal({"Please, create Sender Profiles then Compose SMS"}, box.Texts)
        End Using
        ' Neither refusal saved anything.
        Assert.Empty(Outbox.GetAll().Rows)
        Assert.Empty(Drafts.GetAll().Rows)
    End Sub
End Class
