''' <summary>
''' Templates, AutoText and SenderProfiles as the forms call them, on a new database each test.
''' </summary>
Public Class SettingsDataTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test starts from its own data folder.
    ''' </summary>
    Public Sub New()
        UseNewDataFolder()
    End Sub

    ''' <summary>
    ''' Reads one column of every row as text, in the table's row order.
    ''' </summary>
    Private Shared Function Column(ByVal dt As DataTable, ByVal name As String) As String()
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(name))).ToArray()
    End Function

    <Fact>
    Public Sub TemplatesAreAddedUpdatedAndDeletedInTitleOrder()
        Templates.AddUser("Zoo", "z")
        Templates.AddUser("Birthday", "Happy birthday")
        ' Rows(0) is Birthday, since the cache is kept in title order.
        Dim id As Integer = CInt(Templates.AllItemsInMemory.Rows(0)("TemplateId"))
        Templates.Update(id, "Anniversary", "Happy anniversary")
        Assert.Equal({"Anniversary", "Zoo"}, Column(Templates.AllItemsInMemory, "Title"))
        ' Templates added by AddUser are not read-only.
        Assert.False(CBool(Templates.AllItemsInMemory.Rows(0)("IsReadonly")))
        ' Ids are a comma list; the non-numeric "a" does not stop the delete.
        Templates.Delete(id & ",a")
        Assert.Equal({"Zoo"}, Column(Templates.AllItemsInMemory, "Title"))
    End Sub

    <Fact>
    Public Sub AutoTextKeepsTheContactFieldsAndAddsUserItems()
        ' A new database already holds ten system items of type 2.
        Assert.Equal(10, AutoText.AllItemsInMemory.Select("AutoTextType = 2 and IsSystem = True").Length)
        AutoText.AddUser("Sign", "Regards, Shop", "Shop")
        Dim row As DataRow = AutoText.AllItemsInMemory.Select("Title='Sign'")(0)
        Assert.Equal(CInt(AutoTextType.User), CInt(row("AutoTextType")))
        Dim id As Integer = CInt(row("AutoTextId"))
        AutoText.Update(id, "Signature", "Thanks, Shop", "")
        Assert.Equal("Thanks, Shop", AutoText.AllItemsInMemory.Select("Title='Signature'")(0)("RawData"))
        AutoText.Delete(CStr(id))
        ' Deleting the one user item leaves no item of type 3.
        Assert.Empty(AutoText.AllItemsInMemory.Select("AutoTextType = 3"))
    End Sub

    <Fact>
    Public Sub SenderProfilesAreAddedUpdatedAndDeletedInIdOrder()
        SenderProfiles.AddNew("Zed", 1, "Z", "", "", "M1", "115200", 0, "Maker", "404001", "/dev/ttyS0", "2")
        SenderProfiles.AddNew("Abe", 1, "A", "", "", "M2", "9600", 0, "Maker", "404002", "/dev/ttyS1", "0")
        ' Listed in id order, so Zed stays before Abe.
        Assert.Equal({"Zed", "Abe"}, Column(SenderProfiles.AllItemsInMemory, "Name"))
        Dim id As Integer = CInt(SenderProfiles.AllItemsInMemory.Rows(0)("ProfileId"))
        ' Update takes the sending delay as a number where AddNew took text, and it replaces the
        ' IMSI and the baud rate.
        SenderProfiles.Update(id, "Zed2", 1, "Z", "", "", "M1", "57600", 0, "Maker", "404009", "/dev/ttyS2", 5)
        Dim row As DataRow = SenderProfiles.AllItemsInMemory.Rows(0)
        Assert.Equal("404009", row("imsi"))
        Assert.Equal(57600, CInt(row("Baudrate")))
        Assert.Equal(5, CInt(row("SMSSendingDelay")))
        ' Empty entries in the id list do not stop the delete.
        SenderProfiles.Delete(id & ",,")
        Assert.Equal({"Abe"}, Column(SenderProfiles.AllItemsInMemory, "Name"))
    End Sub
End Class
