''' <summary>
''' Keeps the Contacts table in step with the rest of the program through shared methods. Each
''' method borrows a command from Database and calls Database.ActionStart before it touches the
''' data. Depending on the method, it returns nothing, a filled DataTable, an open reader or a
''' count. Inserts, updates and deletes stamp LastDateUpdated with the current time, so other code
''' can tell that contact data changed. ChangesMade does the same for callers that change
''' contact-related data elsewhere, as DistributionList does for list membership. Import and Add can
''' also place the new row in a distribution list: they read the new key back and hand it to
''' DistributionList.AddContactsTo.
''' </summary>
Class Contact
    ''' <summary>
    ''' Set to Now by every insert, update and delete in this class and by ChangesMade; being
    ''' shared, one value serves the whole program.
    ''' </summary>
    Public Shared LastDateUpdated As Date
    Public Shared Sub ChangesMade()
        LastDateUpdated = Now
    End Sub
    ''' <summary>
    ''' Inserts a contact with only the basic columns and IsActive forced to True; the other columns
    ''' get whatever the table gives omitted fields.
    ''' </summary>
    Public Shared Sub Import(FirstName As String, LastName As String, Mobile As String, Email As String, City As String, DLId As Integer)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Insert Into Contacts(FirstName,LastName,Mobile,Email,City,IsActive) values(@FirstName,@LastName,@Mobile,@Email,@City,@IsActive)"
        ' OleDb ignores parameter names and binds by position, so these additions must keep the
        ' same order as the @ placeholders in the SQL text above.
        cmd.Parameters.AddWithValue("FirstName", FirstName)
        cmd.Parameters.AddWithValue("LastName", LastName)
        cmd.Parameters.AddWithValue("Mobile", Mobile)
        cmd.Parameters.AddWithValue("Email", Email)
        cmd.Parameters.AddWithValue("City", City)
        cmd.Parameters.AddWithValue("IsActive", True)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        ' A DLId of zero or less means no list, and only then is the new key fetched at all.
        If DLId > 0 Then
            cmd.Parameters.Clear()
            ' @@Identity returns the last autonumber created on this connection, so it has to run
            ' right after the insert on the same command; parameters are cleared because the new
            ' SQL has none.
            cmd.CommandText = "SELECT @@Identity"
            ' Joining with an empty string turns a missing result into text and Val turns that
            ' into a number, so a new key of 57 becomes "57", a one-item ID list for
            ' AddContactsTo, while an empty result would become "0".
            DistributionList.AddContactsTo(CInt(Val(cmd.ExecuteScalar & "")).ToString, DLId)
        End If
        Database.ActionDone()
        cmd.Dispose()
        LastDateUpdated = Now
    End Sub
    ''' <summary>
    ''' Full insert with the five free fields, both dates and a caller-chosen IsActive, followed by
    ''' the same optional list placement as Import.
    ''' </summary>
    Public Shared Sub Add(FirstName As String, LastName As String, Mobile As String, Email As String, City As String, F1 As String, F2 As String, F3 As String, F4 As String, F5 As String, DLId As Integer, BirthDate As Date, AnniversaryDate As Date, IsActive As Boolean)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Insert Into Contacts(FirstName,LastName,Mobile,Email,City,F1,F2,F3,F4,F5,BirthDate,AnniversaryDate,IsActive) values(@FirstName,@LastName,@Mobile,@Email,@City,@F1,@F2,@F3,@F4,@F5,@BirthDate,@AnniversaryDate,@IsActive)"
        cmd.Parameters.AddWithValue("FirstName", FirstName)
        cmd.Parameters.AddWithValue("LastName", LastName)
        cmd.Parameters.AddWithValue("Mobile", Mobile)
        cmd.Parameters.AddWithValue("Email", Email)
        cmd.Parameters.AddWithValue("City", City)
        cmd.Parameters.AddWithValue("F1", F1)
        cmd.Parameters.AddWithValue("F2", F2)
        cmd.Parameters.AddWithValue("F3", F3)
        cmd.Parameters.AddWithValue("F4", F4)
        cmd.Parameters.AddWithValue("F5", F5)
        ' Dates go through Database.AddDateParameter but still take their place in the positional
        ' order, between F5 and IsActive.
        Database.AddDateParameter(cmd, "BirthDate", BirthDate)
        Database.AddDateParameter(cmd, "AnniversaryDate", AnniversaryDate)
        cmd.Parameters.AddWithValue("IsActive", IsActive)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        If DLId > 0 Then
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT @@Identity"
            DistributionList.AddContactsTo(CInt(Val(cmd.ExecuteScalar & "")).ToString, DLId)
        End If
        Database.ActionDone()
        cmd.Dispose()
        LastDateUpdated = Now
    End Sub
    ''' <summary>
    ''' Overwrites every editable column of one contact; an Id that matches no row updates nothing
    ''' and raises no error.
    ''' </summary>
    Public Shared Sub Update(Id As Integer, FirstName As String, LastName As String, Mobile As String, Email As String, City As String, F1 As String, F2 As String, F3 As String, F4 As String, F5 As String, BirthDate As Date, AnniversaryDate As Date, IsActive As Boolean)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "UPDATE [Contacts] SET [FirstName] = @FirstName, [LastName] = @LastName, [Mobile] = @Mobile, [Email] = @Email, [City] = @City, [F1] = @F1, [F2] = @F2, [F3] = @F3, [F4] = @F4, [F5] = @F5,BirthDate=@BirthDate,AnniversaryDate=@AnniversaryDate,IsActive=@IsActive WHERE [Id] = @Id"
        cmd.Parameters.AddWithValue("@FirstName", FirstName)
        cmd.Parameters.AddWithValue("@LastName", LastName)
        cmd.Parameters.AddWithValue("@Mobile", Mobile)
        cmd.Parameters.AddWithValue("@Email", Email)
        cmd.Parameters.AddWithValue("@City", City)
        cmd.Parameters.AddWithValue("@F1", F1)
        cmd.Parameters.AddWithValue("@F2", F2)
        cmd.Parameters.AddWithValue("@F3", F3)
        cmd.Parameters.AddWithValue("@F4", F4)
        cmd.Parameters.AddWithValue("@F5", F5)
        Database.AddDateParameter(cmd, "BirthDate", BirthDate)
        Database.AddDateParameter(cmd, "AnniversaryDate", AnniversaryDate)
        cmd.Parameters.AddWithValue("@IsActive", IsActive)
        ' Id is added last because its placeholder comes last, in the WHERE clause.
        cmd.Parameters.AddWithValue("@Id", Id)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        Database.ActionDone()
        cmd.Dispose()
        LastDateUpdated = Now
    End Sub
    ''' <summary>
    ''' Loads the whole Contacts table into a new DataTable on each call; unlike the list and draft
    ''' classes, nothing is cached here.
    ''' </summary>
    Public Shared Function GetAll() As DataTable
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Select * from Contacts"
        Dim adp As New OleDb.OleDbDataAdapter(cmd)
        Dim dt As New DataTable
        Database.ActionStart()
        adp.Fill(dt)
        Database.ActionDone()
        Return dt
    End Function
    Public Shared Function GetByDistributionList(DLId As Integer) As DataTable
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        ' Returns the contacts mapped to DLId through CDLMappings; a contact appears once for each
        ' mapping row it has with that list.
        cmd.CommandText = String.Format("Select c.* from Contacts as c left join CDLMappings as M on c.Id=M.ContactId where m.DistributionListId={0}", DLId)
        Dim adp As New OleDb.OleDbDataAdapter(cmd)
        Dim dt As New DataTable
        Database.ActionStart()
        adp.Fill(dt)
        Database.ActionDone()
        Return dt
    End Function
    ''' <summary>
    ''' Returns the data reader itself rather than a table, so the caller reads the single matching
    ''' row from it, or finds no rows when no contact has that Id.
    ''' </summary>
    Public Shared Function GetById(Id As Integer) As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Select * from Contacts where id=@id"
        cmd.Parameters.Add("Id", OleDb.OleDbType.Integer)
        cmd.Parameters("Id").Value = Id
        Database.ActionStart()
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
        Return dr
    End Function
    Public Shared Sub Delete(CommaSeparatedIDs As String)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        ' Each comma-separated piece goes through Val and CLng before being put back into the SQL,
        ' so "3, 7,x" becomes "3,7,0": spaces are skipped, non-numeric text becomes 0 and only
        ' digits reach the IN list.
        cmd.CommandText = String.Format("Delete from Contacts where id in ({0})", String.Join(",", CommaSeparatedIDs.Split(","c).Select(Function(s) CLng(Val(s)))))
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        Database.ActionDone()
        cmd.Dispose()
        LastDateUpdated = Now
    End Sub
    ''' <summary>
    ''' Matches on month and day only, ignoring the year, so a date of 14 March in any year finds
    ''' everyone whose BirthDate falls on 14 March; rows with no BirthDate never match.
    ''' </summary>
    Public Shared Function GetBirthDays(dt As Date) As DataTable
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        Dim intDate As Integer = dt.Day
        Dim intMon As Integer = dt.Month
        cmd.CommandText = String.Format("select * from contacts where month(Birthdate)={0} and day(BirthDate)={1}", intMon, intDate)
        Dim adp As New OleDb.OleDbDataAdapter(cmd)
        Dim dtm As New DataTable
        Database.ActionStart()
        adp.Fill(dtm)
        Database.ActionDone()
        Return dtm
    End Function
    Public Shared Function GetBirthDaysCount(dt As Date) As Integer
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        Dim intCount As Integer = 0
        Dim intDate As Integer = dt.Day
        Dim intMon As Integer = dt.Month
        cmd.CommandText = String.Format("select count(*) from contacts where month(Birthdate)={0} and day(BirthDate)={1}", intMon, intDate)
        Database.ActionStart()
        ' ExecuteScalar hands back an object holding the count, which is converted implicitly to
        ' Integer.
        intCount = cmd.ExecuteScalar
        Database.ActionDone()
        cmd.Dispose()
        Return intCount
    End Function

    ''' <summary>
    ''' Same month-and-day match as GetBirthDays, applied to AnniversaryDate instead.
    ''' </summary>
    Public Shared Function GetAniversaries(dt As Date) As DataTable
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        Dim intDate As Integer = dt.Day
        Dim intMon As Integer = dt.Month
        cmd.CommandText = String.Format("select * from contacts where month(AnniversaryDate)={0} and day(AnniversaryDate)={1}", intMon, intDate)
        Dim adp As New OleDb.OleDbDataAdapter(cmd)
        Dim dtm As New DataTable
        Database.ActionStart()
        adp.Fill(dtm)
        Database.ActionDone()
        Return dtm
    End Function
    ''' <summary>
    ''' Counting counterpart of GetAniversaries, using the same month and day filter.
    ''' </summary>
    Public Shared Function GetAnniversaryCount(dt As Date) As Integer
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        Dim intCount As Integer = 0
        Dim intDate As Integer = dt.Day
        Dim intMon As Integer = dt.Month
        cmd.CommandText = String.Format("select count(*) from contacts where month(AnniversaryDate)={0} and day(AnniversaryDate)={1}", intMon, intDate)
        Database.ActionStart()
        intCount = cmd.ExecuteScalar
        Database.ActionDone()
        cmd.Dispose()
        Return intCount
    End Function
End Class
