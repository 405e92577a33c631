''' <summary>
''' Contact and DistributionList as the forms call them, on a new database each test.
''' </summary>
Public Class ContactDataTests
    Public Sub New()
        ' Each test points the data at a new folder, so ids and rows from other tests never show.
        UseNewDataFolder()
    End Sub

    Private Shared Function AddContact(ByVal name As String, Optional ByVal dlId As Integer = 0, Optional ByVal birth As Date = Nothing, Optional ByVal anniversary As Date = Nothing) As Integer
        Contact.Add(name, "Lee", "0501234567", name & "@mail.test", "Pune", "f1", "f2", "f3", "f4", "f5", dlId, birth, anniversary, True)
        ' The Id is found by first name, so every name added within one test must be unique.
        Return CInt(Contact.GetAll().Select("FirstName='" & name & "'")(0)("Id"))
    End Function

    Private Shared Function AddList(ByVal name As String) As Integer
        DistributionList.Add(name)
        Return CInt(DistributionList.AllItemsInMemory.Select("Name='" & name & "'")(0)("Id"))
    End Function

    ''' <summary>
    ''' Names are sorted so the checks do not depend on row order.
    ''' </summary>
    Private Shared Function MemberNames(ByVal dlId As Integer) As String()
        Return Contact.GetByDistributionList(dlId).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("FirstName"))).OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub AddStoresTheFieldsTheDatesAndTheList()
        Dim dl As Integer = AddList("Friends")
        AddContact("Ann", dl, #3/4/1990#)
        ' The last argument False makes Bob the one inactive contact, and Nothing for both dates
        ' is read back as DBNull.
        Contact.Add("Bob", "", "0507654321", "", "", "", "", "", "", "", 0, Nothing, Nothing, False)

        Dim all As DataTable = Contact.GetAll()
        Assert.Equal(2, all.Rows.Count)
        Dim ann As DataRow = all.Select("FirstName='Ann'")(0)
        Assert.Equal(#3/4/1990#, CDate(ann("BirthDate")))
        Assert.True(IsDBNull(ann("AnniversaryDate")))
        Assert.Equal("f5", ann("F5"))
        Assert.Equal(1, all.Select("IsActive = False").Length)
        Assert.Equal({"Ann"}, MemberNames(dl))
    End Sub

    <Fact>
    Public Sub UpdateIsReadBackByGetById()
        Dim id As Integer = AddContact("Ann", 0, #3/4/1990#)
        ' Passing Nothing for the birth date clears a date that was set before, so BirthDate reads
        ' as DBNull afterwards.
        Contact.Update(id, "Ann", "Smith", "0509", "a@mail.test", "Goa", "", "", "", "", "x5", Nothing, #6/7/2001#, False)

        Dim dr = Contact.GetById(id)
        Assert.True(dr.Read())
        Assert.Equal("Smith", dr("LastName"))
        Assert.Equal("x5", dr("F5"))
        Assert.True(IsDBNull(dr("BirthDate")))
        Assert.Equal(#6/7/2001#, CDate(dr("AnniversaryDate")))
        Assert.False(CBool(dr("IsActive")))
        dr.Close()
        Database.ActionDone()
    End Sub

    <Fact>
    Public Sub DeleteTakesTheNumbersOfTheList()
        Dim ids As Integer() = {AddContact("A"), AddContact("B"), AddContact("C")}
        ' The id list may hold spaces and a non-number ("x") without failing. Ids 0 and 2 are A
        ' and C, so only B remains.
        Contact.Delete(String.Format("{0}, {1},x", ids(0), ids(2)))
        Assert.Equal({"B"}, Contact.GetAll().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("FirstName"))).ToArray())
    End Sub

    <Fact>
    Public Sub BirthdaysAndAnniversariesMatchMonthAndDayOfAnyYear()
        AddContact("A", 0, #12/15/1980#)
        AddContact("B", 0, #12/15/2001#, #12/16/2010#)
        AddContact("C", 0, #11/15/1980#, #1/16/2010#)

        ' Only month and day count: A and B match Dec 15 whatever their years, and C (Nov 15) does
        ' not. The 9:30 time of day does not change the count either.
        Assert.Equal(2, Contact.GetBirthDaysCount(#12/15/2026#))
        Assert.Equal(2, Contact.GetBirthDays(#12/15/2030 9:30:00 AM#).Rows.Count)
        Assert.Equal(0, Contact.GetAnniversaryCount(#12/15/2026#))
        ' On Dec 16 only B's anniversary matches; C's Jan 16 has the same day but a different
        ' month.
        Assert.Equal(1, Contact.GetAnniversaryCount(#12/16/2026#))
        Assert.Equal("B", Contact.GetAniversaries(#12/16/2026#).Rows(0)("FirstName"))
    End Sub

    <Fact>
    Public Sub ImportAddsAnActiveContactIntoTheList()
        Dim dl As Integer = AddList("Imported")
        Contact.Import("Imp", "Ort", "0509", "i@mail.test", "Goa", dl)
        ' List 0 gives a contact that belongs to no list, so Imported holds only Imp.
        Contact.Import("Other", "", "0508", "", "", 0)

        Assert.Equal({"Imp"}, MemberNames(dl))
        Dim imp As DataRow = Contact.GetAll().Select("FirstName='Imp'")(0)
        Assert.True(CBool(imp("IsActive")))
        Assert.Equal("Goa", imp("City"))
    End Sub

    <Fact>
    Public Sub ListsAreAddedRenamedAndDeletedInNameOrder()
        AddList("Zeta")
        Dim alpha As Integer = AddList("Alpha")
        Dim names = Function() DistributionList.AllItemsInMemory.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToArray()
        ' Zeta was added first, but the lists come back in name order.
        Assert.Equal({"Alpha", "Zeta"}, names())
        DistributionList.Update(alpha, "Omega")
        Assert.Equal({"Omega", "Zeta"}, names())
        DistributionList.Delete(CStr(alpha))
        Assert.Equal({"Zeta"}, names())
    End Sub

    <Fact>
    Public Sub MembersAreAddedOnceMovedAndRemoved()
        Dim l1 As Integer = AddList("L1"), l2 As Integer = AddList("L2")
        Dim ann As Integer = AddContact("Ann"), bob As Integer = AddContact("Bob")

        ' The same id twice in one call, and again in a second call, still makes Ann a member of
        ' L1 only once.
        DistributionList.AddContactsTo(String.Format("{0},{0},{1}", ann, bob), l1)
        DistributionList.AddContactsTo(CStr(ann), l1)
        Assert.Equal({"Ann", "Bob"}, MemberNames(l1))

        DistributionList.AddContactsTo(CStr(bob), l2)
        ' Moving takes Ann out of L1 and puts her in L2. Removing Bob from L2 later leaves his
        ' membership of L1 untouched.
        DistributionList.MoveContactsTo(CStr(ann), l2)
        Assert.Equal({"Bob"}, MemberNames(l1))
        Assert.Equal({"Ann", "Bob"}, MemberNames(l2))

        DistributionList.RemoveContactsFrom(CStr(bob), l2)
        Assert.Equal({"Ann"}, MemberNames(l2))
        Assert.Equal({"Bob"}, MemberNames(l1))
    End Sub

    <Fact>
    Public Sub CustomFieldsAreAddedRenamedAndDeleted()
        ContactCustomFields.Add("Company")
        ContactCustomFields.Add("Title")
        Dim id As Integer = CInt(ContactCustomFields.AllItemsInMemory.Select("Name='Company'")(0)("Id"))
        ' A renamed field keeps its Id, and deleting Title by its Id as text leaves only Firm.
        ContactCustomFields.Update(id, "Firm")
        ContactCustomFields.Delete(CStr(CInt(ContactCustomFields.AllItemsInMemory.Select("Name='Title'")(0)("Id"))))
        Assert.Equal({"Firm"}, ContactCustomFields.AllItemsInMemory.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToArray())
    End Sub
End Class
