''' <summary>
''' Outbox, SentSMS and Drafts as the forms call them, on a new database each test.
''' </summary>
Public Class MessageDataTests
    ''' <summary>
    ''' Text the free edition appends to messages added to the outbox; imported ones keep their text
    ''' as given ("one" below), and drafts keep theirs.
    ''' </summary>
    Const Footer As String = " -SMS sent using SMS Frenzy Standard"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own data folder and this
    ''' single contact's id.
    ''' </summary>
    Private ContactId As Integer

    Public Sub New()
        UseNewDataFolder()
        Contact.Add("Ann", "Lee", "0501234567", "ann@mail.test", "Pune", "", "", "", "", "", 0, Nothing, Nothing, True)
        ContactId = CInt(Contact.GetAll().Rows(0)("Id"))
    End Sub

    ''' <summary>
    ''' Takes the first outbox row for a receiver number; Select returns an empty array and (0)
    ''' throws if there is none.
    ''' </summary>
    Private Shared Function OutboxRow(ByVal mobile As String) As DataRow
        Return Outbox.GetAll().Select("MobileReceiver='" & mobile & "'")(0)
    End Function

    <Fact>
    Public Sub AddExpandsTheContactsPlaceholdersAndAppendsTheFreeEditionFooter()
        ' The forms keep the connection of a command open around its uses.
        Dim cmd = Database.GetCommand()
        Database.ActionStart()
        ' Placeholders are filled from the contact: Ann, Lee and Pune give "Hi Ann Lee of Pune",
        ' and ContactName is stored as the first name.
        Outbox.Add(cmd, "Hi <FirstName> <LastName> of <City>", ContactId, "Shop", "0501234567", False, 4, 0, False, 1, Now)
        ' Contact id 0 leaves the placeholder as typed, but the footer is still added.
        Outbox.Add(cmd, "Hi <FirstName>", 0, "Shop", "0509999999", False, 4, 0, False, 1, Now)
        Database.ActionDone()

        Dim row As DataRow = OutboxRow("0501234567")
        Assert.Equal("Hi Ann Lee of Pune" & Footer, row("SMS"))
        Assert.Equal("Ann", row("ContactName"))
        Assert.Equal("Hi <FirstName>" & Footer, OutboxRow("0509999999")("SMS"))
    End Sub

    <Fact>
    Public Sub ImportedRowsAreEditedSentFailedAndDeleted()
        Outbox.Import("one", "Shop", "0501", False, 4, 0, False, 1)
        Outbox.Import("two", "Shop", "0502", True, 4, 2, True, 1)
        Outbox.Import("three", "Shop", "0503", False, 4, 0, False, 2)
        Assert.Equal(3, Outbox.GetCount())
        ' Two of the three rows were imported for profile 1.
        Assert.Equal(2, Outbox.GetBySenderProfile(1).Rows.Count)
        Assert.Equal("one", OutboxRow("0501")("SMS"))

        Dim id1 As Integer = CInt(OutboxRow("0501")("ID")), id2 As Integer = CInt(OutboxRow("0502")("ID"))
        Dim cmd = Database.GetCommand()
        Database.ActionStart()
        Outbox.UpdateSMS(cmd, id1, "one again", "1")
        ' Sending moves the row to SentSMS, and the 2500 taken is stored as 2.5 seconds; a failed
        ' row stays in the outbox with Failed status, so the count goes from 3 to 2.
        Outbox.SaveAsSent(cmd, id1, #12/1/2026 10:00:00 AM#, 2500, "/dev/ttyS0")
        Outbox.SaveAsFailed(cmd, id2, #12/1/2026 10:00:05 AM#, 0, "/dev/ttyS0")
        Database.ActionDone()

        Assert.Equal(2, Outbox.GetCount())
        Dim sent As DataRow = SentSMS.GetAll().Rows.Cast(Of DataRow).Single()
        Assert.Equal("one again", sent("SMS"))
        Assert.Equal(2.5, CDbl(sent("SentTimeTaken")))
        Assert.Equal("/dev/ttyS0", sent("Port"))
        Assert.Equal(#12/1/2026 10:00:00 AM#, CDate(sent("SentDate")))
        ' With id1 gone, id2 is the only row left for profile 1.
        Assert.Equal(CInt(SMS.Status.Failed), CInt(Outbox.GetBySenderProfile(1).Rows(0)("Status")))

        ' Ids are a comma list; the non-numeric "x" does not stop id2 being deleted.
        Outbox.Delete(id2 & ",x")
        SentSMS.Delete(CStr(id1))
        Assert.Equal(1, Outbox.GetCount())
        Assert.Empty(SentSMS.GetAll().Rows)
    End Sub

    <Fact>
    Public Sub DraftsAreListedWithTheirReceiverAndSentAsCopies()
        DistributionList.Add("Friends")
        Dim dlId As Integer = CInt(DistributionList.AllItemsInMemory.Rows(0)("Id"))
        Dim cmd = Database.GetCommand()
        Database.ActionStart()
        Drafts.Add(cmd, "Hello <FirstName>", ContactId, "Shop", "0501234567", False, 4, 0, False, 0, 1)
        Drafts.Add(cmd, "To the list", 0, "Shop", "", False, 4, 0, False, dlId, 1)

        Dim listed As DataTable = Drafts.GetAll()
        Assert.Equal("Ann", listed.Rows(0)("ContactName"))
        Assert.Equal("Friends", listed.Rows(1)("DLName"))

        Dim id As Integer = CInt(listed.Rows(0)("Id"))
        ' UpdateSMS keeps the placeholder in the draft; it is expanded only when the draft goes to
        ' the outbox.
        Drafts.UpdateSMS(cmd, id, "Bye <FirstName>", "1")
        Assert.Equal("Bye <FirstName>", Drafts.GetAll().Rows(0)("SMS"))

        ' The copy is expanded and footed in the outbox while both drafts remain.
        Drafts.SendSMSAsCopy(cmd, id, "Bye <FirstName>", ContactId, "Shop", "0501234567", "1", False, False, 1, Now)
        Assert.Equal("Bye Ann" & Footer, OutboxRow("0501234567")("SMS"))
        Assert.Equal(2, Drafts.GetAll().Rows.Count)

        Database.ActionDone()
        ' Both draft ids, comma-joined, are deleted in one call.
        Drafts.Delete(String.Format("{0},{1}", id, listed.Rows(1)("Id")))
        Assert.Empty(Drafts.GetAll().Rows)
    End Sub
End Class
