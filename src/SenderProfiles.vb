' Reads and edits the SenderProfiles table through OleDb and keeps one shared DataTable ordered by
' ProfileId, which AllItemsInMemory creates on first access. Each of AddNew, Update and Delete
' runs its statement and then calls GetAll before ActionDone. As a result the cached table already
' holds the change when ChangesMade stamps LastDateUpdated.
Imports System.Data.OleDb

Public Class SenderProfiles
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
    ''' Refills the same DataTable instance after clearing its rows, so references handed out by
    ''' AllItemsInMemory stay valid and show the new data.
    ''' </summary>
    Public Shared Function GetAll() As DataTable
        Dim cmd As OleDbCommand = GetCommand()
        cmd.CommandText = "Select * from SenderProfiles order by ProfileId"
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
    ''' Takes SMSSendingDelay as a String here, while Update takes it as an Integer; AddWithValue
    ''' binds whatever type it is given. The parameters follow the column order of the Insert, which
    ''' OleDb requires because it binds by position.
    ''' </summary>
    Public Shared Sub AddNew(ByVal Name As String, ByVal Type As Integer, _
                      ByVal SenderId As String, _
                      ByVal SenderURL As String, _
                      ByVal SenderURLUnicode As String, _
                      ByVal Model As String, _
                      ByVal Baudrate As String, _
                      ByVal Device As Integer, ByVal manufacturer As String, ByVal imsi As String, _
                      ByVal DefaultPort As String, ByVal SMSSendingDelay As String)
        Dim cmd As OleDbCommand = GetCommand()
        cmd.CommandText = "Insert Into SenderProfiles(Name,Type,SenderId,SenderURL,SenderURLUnicode,Model,Baudrate,Device,manufacturer,imsi,DefaultPort,SMSSendingDelay) values(@Name,@Type,@SenderId,@SenderURL,@SenderURLUnicode,@Model,@Baudrate,@Device,@manufacturer,@imsi,@DefaultPort,@SMSSendingDelay)"
        cmd.Parameters.AddWithValue("Name", Name)
        cmd.Parameters.AddWithValue("Type", Type)
        cmd.Parameters.AddWithValue("SenderId", SenderId)
        cmd.Parameters.AddWithValue("SenderURL", SenderURL)
        cmd.Parameters.AddWithValue("SenderURLUnicode", SenderURLUnicode)
        cmd.Parameters.AddWithValue("Model", Model)
        cmd.Parameters.AddWithValue("Baudrate", Baudrate)
        cmd.Parameters.AddWithValue("Device", Device)
        cmd.Parameters.AddWithValue("manufacturer", manufacturer)
        cmd.Parameters.AddWithValue("imsi", imsi)
        cmd.Parameters.AddWithValue("DefaultPort", DefaultPort)
        cmd.Parameters.AddWithValue("SMSSendingDelay", SMSSendingDelay)

        ActionStart()
        cmd.ExecuteNonQuery()
        ' The cache is refreshed before ActionDone and ChangesMade, so a reader reacting to the
        ' new LastDateUpdated finds the inserted profile already loaded.
        GetAll()
        ActionDone()
        cmd.Dispose()
        ChangesMade()
    End Sub

    Public Shared Sub Update(ByVal ProfileId As Integer, ByVal Name As String, ByVal Type As Integer, _
                       ByVal SenderId As String, _
                       ByVal SenderURL As String, _
                       ByVal SenderURLUnicode As String, _
                        ByVal Model As String, _
                       ByVal Baudrate As String, _
                       ByVal Device As Integer, ByVal manufacturer As String, ByVal imsi As String, _
                       ByVal DefaultPort As String, ByVal SMSSendingDelay As Integer)
        Dim cmd As OleDbCommand = GetCommand()

        cmd.CommandText = "UPDATE [SenderProfiles] SET [Name] = @Name, [Type] = @Type, [SenderId] = @SenderId, [SenderURL] = @SenderURL, [SenderURLUnicode] = @SenderURLUnicode, [Model] = @Model, [Baudrate] = @Baudrate, [Device] = @Device,manufacturer=@manufacturer,imsi=@imsi,DefaultPort=@DefaultPort,SMSSendingDelay=@SMSSendingDelay WHERE [ProfileId] = @ProfileId"
        cmd.Parameters.AddWithValue("Name", Name)
        cmd.Parameters.AddWithValue("Type", Type)
        cmd.Parameters.AddWithValue("SenderId", SenderId)
        cmd.Parameters.AddWithValue("SenderURL", SenderURL)
        cmd.Parameters.AddWithValue("SenderURLUnicode", SenderURLUnicode)
        cmd.Parameters.AddWithValue("Model", Model)
        cmd.Parameters.AddWithValue("Baudrate", Baudrate)
        cmd.Parameters.AddWithValue("Device", Device)
        cmd.Parameters.AddWithValue("manufacturer", manufacturer)
        cmd.Parameters.AddWithValue("imsi", imsi)
        cmd.Parameters.AddWithValue("DefaultPort", DefaultPort)
        cmd.Parameters.AddWithValue("SMSSendingDelay", SMSSendingDelay)
        cmd.Parameters.AddWithValue("ProfileId", ProfileId)

        ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        ActionDone()
        cmd.Dispose()
        ChangesMade()
    End Sub

    ''' <summary>
    ''' Parses like the other Delete methods: '2, 5' becomes 'ProfileId in (2,5)', non-numbers are
    ''' dropped, and input with no number returns without touching the database or the cache.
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
        cmd.CommandText = String.Format("Delete from SenderProfiles where ProfileId in ({0})", String.Join(",", ids))
        ActionStart()
        cmd.ExecuteNonQuery()
        GetAll()
        ActionDone()
        cmd.Dispose()

        ChangesMade()
    End Sub

End Class
