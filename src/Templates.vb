' Maintains the Templates table through OleDb and caches it, ordered by Title, in one DataTable
' that AllItemsInMemory creates on first access. AddUser, Update and Delete each run their
' statement and then call GetAll. The cache is therefore current before ChangesMade stamps
' LastDateUpdated.
Imports System.Data.OleDb

Public Class Templates
    Public Shared LastDateUpdated As Date

    Public Shared Sub ChangesMade()
        LastDateUpdated = Now
    End Sub

    Private Shared mdtAllItems As DataTable
    Public Shared ReadOnly Property AllItemsInMemory() As DataTable
        Get
            If mdtAllItems Is Nothing Then
                GetAll()
            End If
            Return mdtAllItems
        End Get
    End Property

    ''' <summary>
    ''' New templates are written with IsReadonly set to False as a literal in the SQL, so only
    ''' Title and Body are bound.
    ''' </summary>
    Public Shared Sub AddUser(ByVal Title As String, ByVal Body As String)
        Dim cmd As OleDbCommand = GetCommand()
        cmd.CommandText = "Insert Into Templates(Title,Body,IsReadonly) values(@Title,@Body,False)"
        cmd.Parameters.AddWithValue("Title", Title)
        cmd.Parameters.AddWithValue("Body", Body)
        ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        ActionDone()
        cmd.Dispose()
        ChangesMade()
    End Sub

    Public Shared Sub Update(ByVal Id As Integer, ByVal Title As String, ByVal Body As String)
        Dim cmd As OleDbCommand = GetCommand()

        cmd.CommandText = "UPDATE [Templates] SET Title=@Title,Body=@Body WHERE [TemplateId] = @TemplateId"
        ' The '@' in these names has no effect on binding; OleDb uses order, so Title, Body and
        ' TemplateId must follow the placeholders.
        cmd.Parameters.AddWithValue("@Title", Title)
        cmd.Parameters.AddWithValue("@Body", Body)
        cmd.Parameters.AddWithValue("@TemplateId", Id)

        ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        ActionDone()
        cmd.Dispose()
        ChangesMade()
    End Sub

    Public Shared Function GetAll() As DataTable
        Dim cmd As OleDbCommand = GetCommand()
        cmd.CommandText = "Select * from Templates order by Title"
        Dim ad As New Data.OleDb.OleDbDataAdapter(cmd)
        If mdtAllItems Is Nothing Then
            mdtAllItems = New DataTable
        Else
            mdtAllItems.Rows.Clear()
        End If
        ActionStart()
        ad.Fill(mdtAllItems)
        ActionDone()
        Return mdtAllItems
    End Function

    ''' <summary>
    ''' Non-numeric pieces of the list are dropped, so '4,,9' deletes templates 4 and 9; with none
    ''' left it returns before any query.
    ''' </summary>
    Public Shared Sub Delete(ByVal CommaSeparatedIDs As String)
        Dim cmd As OleDbCommand = GetCommand()
        Dim ids As New List(Of String)
        For Each part As String In CommaSeparatedIDs.Split(","c)
            Dim n As Integer
            If Integer.TryParse(part.Trim(), n) Then ids.Add(n.ToString())
        Next
        ' With no id there is nothing to delete.
        If ids.Count = 0 Then cmd.Dispose() : Exit Sub
        cmd.CommandText = String.Format("Delete from Templates where TemplateId in ({0})", String.Join(",", ids))
        ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        ActionDone()
        cmd.Dispose()

        ChangesMade()
    End Sub
End Class
