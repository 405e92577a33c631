''' <summary>
''' Names of the contact custom fields, cached in mdtAllItems. MAX_FIELD_COUNT of 5 matches the F1
''' to F5 columns of Contacts.
''' </summary>
Public Class ContactCustomFields
    ''' <summary>
    ''' Shared cache of the whole table, left as Nothing until the first GetAll; every later write
    ''' refills this same object.
    ''' </summary>
    Private Shared mdtAllItems As DataTable
    Public Shared ReadOnly Property AllItemsInMemory As DataTable
        Get
            ' The first read loads the table lazily, so callers never get Nothing back.
            If mdtAllItems Is Nothing Then
                GetAll()
            End If
            Return mdtAllItems
        End Get
    End Property
    Public Const MAX_FIELD_COUNT As Int16 = 5
    Public Shared Sub Add(Name As String)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Insert Into ContactCustomFields(Name) values(@Name)"
        cmd.Parameters.AddWithValue("Name", Name)
        Database.ActionStart()
        cmd.ExecuteNonQuery()

        ' Reloading after every write keeps AllItemsInMemory in step with the table.
        GetAll()
        Database.ActionDone()
        cmd.Dispose()
    End Sub
    Public Shared Sub Update(Id As Integer, Name As String)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "UPDATE [ContactCustomFields] SET [Name] = @Name WHERE [Id] = @Id"
        ' OleDb binds parameters by position rather than by name, so these two Adds must stay in
        ' the same order as @Name and @Id in the SQL.
        cmd.Parameters.AddWithValue("@Name", Name)
        cmd.Parameters.AddWithValue("@Id", Id)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        Database.ActionDone()
        cmd.Dispose()
    End Sub
    Public Shared Function GetAll() As DataTable
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = "Select * from ContactCustomFields "
        Dim adp As New OleDb.OleDbDataAdapter(cmd)
        If mdtAllItems Is Nothing Then
            mdtAllItems = New DataTable
        Else
            ' The same DataTable is cleared and refilled rather than replaced. Anything holding
            ' AllItemsInMemory sees the new rows.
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
        cmd.CommandText = "Select Id,Name from ContactCustomFields where id=@id"
        cmd.Parameters.Add("Id", OleDb.OleDbType.Integer)
        cmd.Parameters("Id").Value = Id
        Database.ActionStart()
        ' The reader is still open when it is returned, so the caller owns it and must close it.
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
        Return dr
    End Function
    Public Shared Sub Delete(CommaSeparatedIDs As String)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        ' Each comma-separated piece is passed through Val and then CLng, so only numbers reach
        ' the SQL: "3, 7,x" becomes "3,7,0", and an empty string becomes "in (0)".
        cmd.CommandText = String.Format("Delete from ContactCustomFields where id in ({0})", String.Join(",", CommaSeparatedIDs.Split(","c).Select(Function(s) CLng(Val(s)))))
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        Database.ActionDone()
        cmd.Dispose()
    End Sub

End Class
