' Keeps a shared in-memory copy of the AutoText table and fills contact values into message
' templates. AllItemsInMemory loads the table on first use. AddUser, Update and Delete each change
' the database, then call GetAll to refill the same cached DataTable, then call ChangesMade to
' stamp LastDateUpdated. Each database call sits between Database.ActionStart and
' Database.ActionDone. Process replaces placeholder tokens in a message with the matching columns
' of a contact row.
Imports System.Data.OleDb

Public Class AutoText
    ' AutoTextType
    Public Const FIELD_FIRSTNAME As String = "<FirstName>"
    Public Const FIELD_LASTNAME As String = "<LastName>"
    Public Const FIELD_CITY As String = "<City>"
    Public Const FIELD_EMAIL As String = "<Email>"
    Public Const FIELD_MOBILE As String = "<Mobile>"
    Public Const FIELD_F1 As String = "<F1>"
    Public Const FIELD_F2 As String = "<F2>"
    Public Const FIELD_F3 As String = "<F3>"
    Public Const FIELD_F4 As String = "<F4>"
    Public Const FIELD_F5 As String = "<F5>"
    Public Const cnAutoTextSystem As Integer = 1
    Public Const cnAutoTextContacts As Integer = 2
    Public Const cnAutoTextUser As Integer = 3

    ''' <summary>
    ''' Local time of the last change made through this class. Readers can compare it with a saved
    ''' value to see whether the cached items changed.
    ''' </summary>
    Public Shared LastDateUpdated As DateTime
    ''' <summary>
    ''' Cache shared by all callers. GetAll clears and refills this same instance rather than
    ''' replacing it, so a table reference handed out earlier shows the reloaded rows.
    ''' </summary>
    Private Shared mdtAllItems As DataTable

    Public Shared Sub ChangesMade()
        LastDateUpdated = Now
    End Sub

    Public Shared ReadOnly Property AllItemsInMemory() As DataTable
        Get
            If mdtAllItems Is Nothing Then
                GetAll()
            End If
            Return mdtAllItems
        End Get
    End Property

    ''' <summary>
    ''' OleDb binds parameters by position, not by name, so the three AddWithValue calls must stay
    ''' in the order of the placeholders in the SQL. The row is stored as non-system and editable,
    ''' with type 3, the value of cnAutoTextUser.
    ''' </summary>
    Public Shared Sub AddUser(ByVal Title As String, ByVal RawData As String, ByVal AlternateText As String)

        Dim cmd As System.Data.OleDb.OleDbCommand = Database.GetCommand()
        cmd.CommandText = "Insert Into AutoText(Title,RawData,AlternateText,IsSystem,IsReadonly,AutoTextType) values(@Title,@RawData,@AlternateText,False,False,3)"

        cmd.Parameters.AddWithValue("Title", Title)
        cmd.Parameters.AddWithValue("RawData", RawData)
        cmd.Parameters.AddWithValue("AlternateText", AlternateText)

        Database.ActionStart()
        Try
            cmd.ExecuteNonQuery()
            GetAll()
        Finally
            Database.ActionDone()

            cmd.Dispose()
        End Try
        ' This sits after the Try block, so an exception from the insert or the reload skips the
        ' timestamp.
        ChangesMade()
    End Sub

    Public Shared Sub Update(ByVal Id As Integer, ByVal Title As String, ByVal RawData As String, ByVal AlternateText As String)

        Dim cmd As System.Data.OleDb.OleDbCommand = Database.GetCommand()
        cmd.CommandText = "UPDATE [AutoText] SET Title=@Title,RawData=@RawData,AlternateText=@AlternateText WHERE [AutoTextId] = @AutoTextId"

        cmd.Parameters.AddWithValue("@Title", Title)
        cmd.Parameters.AddWithValue("@RawData", RawData)
        cmd.Parameters.AddWithValue("@AlternateText", AlternateText)

        ' Added last because the Id placeholder comes last in the statement and OleDb matches
        ' parameters by position.
        cmd.Parameters.AddWithValue("@AutoTextId", Id)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        Database.ActionDone()

        cmd.Dispose()
        ChangesMade()
    End Sub

    Public Shared Function GetAll() As DataTable
        Dim cmd As System.Data.OleDb.OleDbCommand = Database.GetCommand()
        cmd.CommandText = "Select * from AutoText order by Title"

        Dim adp As New System.Data.OleDb.OleDbDataAdapter(cmd)
        If mdtAllItems Is Nothing Then
            mdtAllItems = New DataTable
        Else
            mdtAllItems.Rows.Clear()
        End If
        Database.ActionStart()
        adp.Fill(mdtAllItems)

        Database.ActionDone()
        Return mdtAllItems
    End Function

    Public Shared Sub Delete(ByVal CommaSeparatedIDs As String)
        Dim cmd As System.Data.OleDb.OleDbCommand = Database.GetCommand()
        Dim ids As New List(Of String)
        For Each part As String In (CommaSeparatedIDs & "").Split(","c)
            Dim id As Integer
            If Integer.TryParse(part.Trim(), id) Then ids.Add(id.ToString())
        Next
        ' With no id there is nothing to delete.
        If ids.Count = 0 Then cmd.Dispose() : Exit Sub
        ' Only text that parsed as an integer is joined into the SQL. For example, " 3, x,7"
        ' yields "in (3,7)", and a Nothing or empty argument yields no ids.
        cmd.CommandText = String.Format("Delete from AutoText where AutoTextId in ({0})", String.Join(",", ids))

        Database.ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        Database.ActionDone()

        cmd.Dispose()
        ChangesMade()
    End Sub

    ''' <summary>
    ''' Replaces every occurrence of each token, case-sensitively, in the order listed, so a value
    ''' that itself contains a later token gets that token replaced too. A Nothing row returns the
    ''' message unchanged. For example, "Hello from &lt;City&gt;" with City "Pune" gives "Hello from
    ''' Pune".
    ''' </summary>
    Public Shared Function Process(ByVal msg As String, ByVal drContact As DataRow) As String
        If drContact Is Nothing Then
            Return msg
        End If
        msg = msg.Replace(FIELD_FIRSTNAME, drContact("FirstName"))
        msg = msg.Replace(FIELD_LASTNAME, drContact("LastName"))
        msg = msg.Replace(FIELD_EMAIL, drContact("Email"))
        msg = msg.Replace(FIELD_CITY, drContact("City"))
        msg = msg.Replace(FIELD_MOBILE, drContact("Mobile"))
        msg = msg.Replace(FIELD_F1, drContact("F1"))
        msg = msg.Replace(FIELD_F2, drContact("F2"))
        msg = msg.Replace(FIELD_F3, drContact("F3"))
        msg = msg.Replace(FIELD_F4, drContact("F4"))
        msg = msg.Replace(FIELD_F5, drContact("F5"))
        Return msg
    End Function
End Class
