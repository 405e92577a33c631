''' <summary>
''' Manages the DistributionLists table and the CDLMappings rows that link contacts to lists. A
''' shared DataTable caches all lists sorted by name. AllItemsInMemory loads it on first use, and
''' Add, Update and Delete reload it through GetAll before Database.ActionDone, so readers of the
''' cache see each change. List edits stamp this class's LastDateUpdated, while the membership
''' methods call Contact.ChangesMade, since they change which contacts belong where. ID lists arrive
''' as comma-separated text, and every piece is reduced to a number with Val before it goes into
''' SQL.
''' </summary>
Class DistributionList
    Public Shared LastDateUpdated As Date
    Public Shared Sub ChangesMade()
        LastDateUpdated = Now
    End Sub
    ''' <summary>
    ''' Filled only by GetAll; after the first load the same DataTable object is cleared and
    ''' refilled, so anything holding it sees the new rows.
    ''' </summary>
    Private Shared mdtAllItems As DataTable
    Public Shared ReadOnly Property AllItemsInMemory As DataTable
        Get
            If mdtAllItems Is Nothing Then
                GetAll()
            End If
            Return mdtAllItems
        End Get
    End Property
    Public Shared Sub Add(Name As String)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Insert Into DistributionLists(Name) values(@Name)"
        cmd.Parameters.AddWithValue("Name", Name)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        Database.ActionDone()
        cmd.Dispose()
        ChangesMade()
    End Sub
    Public Shared Sub Update(Id As Integer, Name As String)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "UPDATE [DistributionLists] SET [Name] = @Name WHERE [Id] = @Id"
        cmd.Parameters.AddWithValue("@Name", Name)
        cmd.Parameters.AddWithValue("@Id", Id)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        Database.ActionDone()
        cmd.Dispose()
        ChangesMade()
    End Sub
    Public Shared Function GetAll() As DataTable
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Select * from DistributionLists order by Name"
        Dim adp As New OleDb.OleDbDataAdapter(cmd)

        If mdtAllItems Is Nothing Then
            mdtAllItems = New DataTable
        Else
            ' Columns are cleared as well as rows, so Fill rebuilds the schema from the query
            ' instead of merging into old columns.
            mdtAllItems.Columns.Clear()
            mdtAllItems.Rows.Clear()
        End If
        Database.ActionStart()
        adp.Fill(mdtAllItems)
        Database.ActionDone()
        Return mdtAllItems
    End Function
    Public Shared Function GetById(Id As Integer) As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Select Id,Name from DistributionLists where id=@id"
        cmd.Parameters.Add("Id", OleDb.OleDbType.Integer)
        cmd.Parameters("Id").Value = Id
        Database.ActionStart()
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
        Return dr
    End Function
    Public Shared Sub Delete(CommaSeparatedIDs As String)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = String.Format("Delete from DistributionLists where id in ({0})", String.Join(",", CommaSeparatedIDs.Split(","c).Select(Function(s) CLng(Val(s)))))
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        Database.ActionDone()
        cmd.Dispose()
        ChangesMade()

    End Sub
    Public Shared Sub MoveContactsTo(CommaSeparatedContactIDs As String, DLId As Integer)
        Dim Ids() As String = CommaSeparatedContactIDs.Split(",")
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        Database.ActionStart()
        ' Every existing mapping of these contacts is removed first, whatever list it points to,
        ' so after the loop each listed contact belongs to DLId alone.
        cmd.CommandText = String.Format("Delete from CDLMappings where ContactId in({0})", String.Join(",", Ids.Select(Function(s) CLng(Val(s)))))
        cmd.ExecuteNonQuery()
        For i As Integer = 0 To Ids.Length - 1
            ' One insert per ID on the same command; "4,9" with DLId 2 runs two inserts, (2,4) and
            ' (2,9).
            cmd.CommandText = String.Format("Insert Into CDLMappings(DistributionListId,ContactId) values({0},{1})", DLId, CLng(Val(Ids(i))))
            cmd.ExecuteNonQuery()
        Next
        Database.ActionDone()
        cmd.Dispose()
        Contact.ChangesMade()
    End Sub
    Public Shared Sub RemoveContactsFrom(CommaSeparatedContactIDs As String, DLId As Integer)
        Dim Ids() As String = CommaSeparatedContactIDs.Split(",")
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        Database.ActionStart()
        For i As Integer = 0 To Ids.Length - 1
            ' Deletes only the mapping to this list, leaving the contact's other list memberships
            ' in place.
            cmd.CommandText = String.Format("delete from CDLMappings where DistributionListId={0} and ContactId={1}", DLId, CLng(Val(Ids(i))))
            cmd.ExecuteNonQuery()
        Next
        Database.ActionDone()
        cmd.Dispose()
        Contact.ChangesMade()
    End Sub
    Public Shared Sub AddContactsTo(CommaSeparatedContactIDs As String, DLId As Integer)
        Dim Ids() As String = CommaSeparatedContactIDs.Split(",")
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        Dim cnt As Integer
        Database.ActionStart()
        For i As Integer = 0 To Ids.Length - 1
            ' Checks for an existing mapping before inserting, so repeats never add duplicate
            ' rows; for "5,5" the first pass inserts and the second finds a count of 1 and skips.
            cmd.CommandText = String.Format("Select Count(*) from CDLMappings where DistributionListId={0} and ContactId={1}", DLId, CLng(Val(Ids(i))))
            cnt = cmd.ExecuteScalar
            If cnt = 0 Then
                cmd.CommandText = String.Format("Insert Into CDLMappings(DistributionListId,ContactId) values({0},{1})", DLId, CLng(Val(Ids(i))))
                cmd.ExecuteNonQuery()
            End If
        Next
        Database.ActionDone()
        cmd.Dispose()
        Contact.ChangesMade()

    End Sub
End Class
