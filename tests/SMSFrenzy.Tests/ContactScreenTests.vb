''' <summary>
''' The contact screens driven as a user does, inside the main window.
''' </summary>
Public Class ContactScreenTests
    Inherits ScreenTest

    Protected Overrides Sub Seed()
        DistributionList.Add("Friends")
        ' Row 0 is the list just added, as it is the only list in the fresh data; a list argument
        ' of 0 leaves a contact outside any list, and the last argument False makes the second
        ' contact the only inactive one, which the filter and colour checks rely on.
        Dim friends As Integer = CInt(DistributionList.AllItemsInMemory.Rows(0)("Id"))
        Contact.Add("Ann", "Lee", "0501111111", "ann@mail.test", "Pune", "", "", "", "", "", friends, Nothing, Nothing, True)
        Contact.Add("Bob", "Roy", "0502222222", "bob@mail.test", "Goa", "", "", "", "", "", 0, Nothing, Nothing, False)
        Contact.Add("Cid", "Das", "0503333333", "cid@mail.test", "Agra", "", "", "", "", "", 0, Nothing, Nothing, True)
    End Sub

    <Fact>
    Public Sub ListShowsAllOrOneListFiltersAndGreysInactiveContacts()
        ' Index 0 of the list box shows every contact and index 1 is the seeded list, so switching
        ' between them checks the all-or-one filter.
        Dim l As frmContactList = frmContactList.ShowMe()
        Assert.Equal({"Ann", "Bob", "Cid"}, Shown(l.gvContacts))
        l.lstDistributionList.SelectedIndex = 1
        Assert.Equal({"Ann"}, Shown(l.gvContacts))
        l.lstDistributionList.SelectedIndex = 0

        ' Search ignores case and matches city and email alike; the phrases "Not Active" and
        ' "active" filter on the active flag instead, and combine with the list selection, so the
        ' inactive contact vanishes while only the list is shown.
        l.txtSearch.Text = "GOA"
        Assert.Equal({"Bob"}, Shown(l.gvContacts))
        l.txtSearch.Text = "cid@"
        Assert.Equal({"Cid"}, Shown(l.gvContacts))
        l.txtSearch.Text = "Not Active"
        Assert.Equal({"Bob"}, Shown(l.gvContacts))
        l.lstDistributionList.SelectedIndex = 1
        Assert.Empty(Shown(l.gvContacts))
        l.lstDistributionList.SelectedIndex = 0
        Assert.Equal({"Bob"}, Shown(l.gvContacts))
        l.txtSearch.Text = "active"
        Assert.Equal({"Ann", "Cid"}, Shown(l.gvContacts))
        l.txtSearch.Text = ""

        ' Refresh forces the grid to apply row styles before they are read; row 1, the inactive
        ' contact, must carry the grey back colour and differ from an active row.
        l.gvContacts.Refresh()
        Dim colours = l.gvContacts.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.BackColor.ToArgb()).ToArray()
        Assert.Equal(ColorTranslator.FromHtml("#cccccc").ToArgb(), colours(1))
        Assert.NotEqual(colours(1), colours(0))
    End Sub

    <Fact>
    Public Sub NewContactIsSavedIntoTheShownListThenEditedAndDeleted()
        ' One custom field defined before the form opens makes the contact form show its label and
        ' first box and keep the second box hidden.
        ContactCustomFields.Add("Company")
        Dim l As frmContactList = frmContactList.ShowMe()
        ' With the seeded list selected, the new contact is expected to join that list, which is
        ' why it later shows beside the list's existing member.
        l.lstDistributionList.SelectedIndex = 1
        l.btnNew.PerformClick()
        Dim c As frmContact = Child(Of frmContact)()
        Assert.Equal("Company", c.lblF1.Text)
        Assert.True(c.txtF1.Visible)
        Assert.False(c.txtF2.Visible)
        c.txtFirstName.Text = "Dan"
        c.txtMobile.Text = "0504444444"
        c.txtF1.Text = "Acme"
        c.btnOk.PerformClick()

        ' Activating the list and pumping messages lets it reload after the child form closes; the
        ' custom value is stored in column F1.
        l.Activate()
        Application.DoEvents()
        Assert.Equal({"Ann", "Dan"}, Shown(l.gvContacts))
        Assert.Equal("Acme", Contact.GetAll().Select("FirstName='Dan'")(0)("F1"))

        ' SelectRows picks rows by the text in column 1, the first name here.
        SelectRows(l.gvContacts, 1, "Dan")
        ' Edit opens in the same contact form instance the new contact used, so c is reused.
        l.EditToolStripMenuItem.PerformClick()
        ' Windows brings the focused contact form to the front; closing it activates the list again.
        c.Activate()
        Assert.Equal("Dan", c.txtFirstName.Text)
        c.txtFirstName.Text = "Dana"
        c.btnOk.PerformClick()
        Application.DoEvents()
        Assert.Equal({"Ann", "Dana"}, Shown(l.gvContacts))

        SelectRows(l.gvContacts, 1, "Dana")
        ' The delete confirmation is answered Yes; three rows remain afterwards, meaning only the
        ' new contact was removed, and the main window's status bar reports it.
        Using New MessageBoxAnswerer(DialogResult.Yes)
            l.DeleteToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"Ann"}, Shown(l.gvContacts))
        Assert.Equal(3, Contact.GetAll().Rows.Count)
        Assert.Equal("Contacts were deleted successfully.", Main.stbInfo.Text)
    End Sub

    <Fact>
    Public Sub SelectedContactsAreAddedMovedAndRemovedThroughTheListMenus()
        DistributionList.Add("Work")
        Dim l As frmContactList = frmContactList.ShowMe()
        ' Called so the list added before opening appears in the list box and the menus before its
        ' index is read.
        l.CheckForUpdates()
        Dim work As Integer = l.lstDistributionList.Items.IndexOf("Work")

        SelectRows(l.gvContacts, 1, "Bob", "Cid")
        ' Drop-down items are offset by one from the list box, whose index 0 is the all-contacts
        ' entry, hence work - 1; Move takes the contact out of its old list, which is why that
        ' list ends empty.
        l.AddToToolStripMenuItem.DropDownItems(work - 1).PerformClick()
        SelectRows(l.gvContacts, 1, "Ann")
        l.MoveToToolStripMenuItem.DropDownItems(work - 1).PerformClick()

        l.lstDistributionList.SelectedIndex = work
        Assert.Equal({"Ann", "Bob", "Cid"}, Shown(l.gvContacts))
        SelectRows(l.gvContacts, 1, "Bob")
        l.RemoveToolStripMenuItem.PerformClick()
        Assert.Equal({"Ann", "Cid"}, Shown(l.gvContacts))

        l.lstDistributionList.SelectedIndex = l.lstDistributionList.Items.IndexOf("Friends")
        Assert.Empty(Shown(l.gvContacts))
    End Sub

    <Fact>
    Public Sub SendSMSOpensComposeWithTheSelectedTheShownOrTheList()
        Dim l As frmContactList = frmContactList.ShowMe()
        SelectRows(l.gvContacts, 1, "Cid")
        ' Send uses the selected rows, Send to All the rows shown under the current search, and
        ' Send to List the list itself; the same compose form is reused and each click replaces
        ' its receivers.
        l.btnSendSMS.PerformClick()
        Dim compose As frmComposeSMS = Child(Of frmComposeSMS)()
        Assert.Equal({"Cid (0503333333)"}, Receivers(compose))

        l.txtSearch.Text = "Goa"
        l.btnSendSMSToAll.PerformClick()
        Assert.Equal({"Bob (0502222222)"}, Receivers(compose))

        l.lstDistributionList.SelectedIndex = 1
        l.btnSendSMSToList.PerformClick()
        Assert.Equal({"List: Friends"}, Receivers(compose))
    End Sub

    <Fact>
    Public Sub DistributionListsFormAddsRenamesDeletesAndSendsToAList()
        ' Lists appear sorted by name, so after renaming, the renamed entry moves behind the
        ' seeded one.
        frmDistributionLists.ShowMeModal()
        Dim d As frmDistributionLists = Child(Of frmDistributionLists)()
        d.txtListName.Text = "Family"
        d.btnAdd.PerformClick()
        d.txtListName.Text = "Work"
        d.btnAdd.PerformClick()
        Assert.Equal({"Family", "Friends", "Work"}, d.lstList.Items.Cast(Of String).ToArray())

        d.lstList.SelectedIndex = 0
        d.txtListName.Text = "Kin"
        d.btnUpdate.PerformClick()
        d.lstList.SelectedIndex = d.lstList.Items.IndexOf("Work")
        d.btnDelete.PerformClick()
        Assert.Equal({"Friends", "Kin"}, d.lstList.Items.Cast(Of String).ToArray())

        d.lstList.SelectedIndex = 1
        d.btnSendSMS.PerformClick()
        Assert.Equal({"List: Kin"}, Receivers(Child(Of frmComposeSMS)()))
    End Sub

    <Fact>
    Public Sub CustomFieldsAreAddedRenamedDeletedAndAtMostFive()
        frmContactCustomFields.ShowMeModal()
        Dim cf As frmContactCustomFields = Child(Of frmContactCustomFields)()
        ' Six adds are tried but only five fields are kept; the message box on the extra add is
        ' answered OK.
        For Each name As String In {"A", "B", "C", "D", "E", "F"}
            cf.txtFieldName.Text = name
            Using New MessageBoxAnswerer(DialogResult.OK)
                cf.btnAdd.PerformClick()
            End Using
        Next
        Assert.Equal(5, ContactCustomFields.GetAll().Rows.Count)

        cf.lstList.SelectedIndex = 0
        cf.txtFieldName.Text = "Company"
        cf.btnUpdate.PerformClick()
        ' After the rename, index 4 is the fifth field, so deleting it leaves four.
        cf.lstList.SelectedIndex = 4
        cf.btnDelete.PerformClick()
        Assert.Equal({"Company", "B", "C", "D"}, cf.lstList.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub AddressBookFiltersAndGivesThePickedContactsToTheComposeForm()
        Dim compose As frmComposeSMS = frmComposeSMS.ShowMe()
        compose.btnAddContacts.PerformClick()
        ' The address book is found through OpenForms rather than as a window child; its search
        ' also matches last names, ignoring case.
        Dim book As frmAddressBook = Application.OpenForms.OfType(Of frmAddressBook)().Single()
        book.lstDistributionList.SelectedIndex = 1
        Assert.Equal({"Ann"}, Shown(book.gvContacts))
        book.lstDistributionList.SelectedIndex = 0
        book.txtSearch.Text = "roy"
        Assert.Equal({"Bob"}, Shown(book.gvContacts))
        SelectRows(book.gvContacts, 1, "Bob")
        book.btnAddToList.PerformClick()
        Assert.Equal({"Bob (0502222222)"}, Receivers(compose))
        book.Close()
    End Sub
End Class
