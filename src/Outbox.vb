' Reads and writes rows of the Outbox table through OleDb, where one table holds both queued and
' finished messages and the Status column separates them: this class works on rows with Status up
' to 10, while SentSMS reads those above 10. GetAll fills one shared DataTable that
' AllItemsInMemory creates lazily and later calls refill in place. Writers either get their own
' command from GetCommand or reuse a caller's command after clearing its parameters. They run it
' between ActionStart and ActionDone, then call ChangesMade so readers that compare
' LastDateUpdated know to reload.
Imports System.Data.OleDb

Public Class Outbox
    ''' <summary>
    ''' ChangesMade and GetCount stamp this with the current time; readers compare a time of their
    ''' own against it to decide whether cached data is stale, as GetContactData does with
    ''' Contact.LastDateUpdated.
    ''' </summary>
    Public Shared LastDateUpdated As Date

    Public Shared Sub ChangesMade()
        LastDateUpdated = Now
    End Sub

    Private Shared mdtAllItems As DataTable
    ''' <summary>
    ''' Calls GetAll only on first access; after that it returns the cached table as last filled, so
    ''' callers must call GetAll themselves to see new rows.
    ''' </summary>
    Public Shared ReadOnly Property AllItemsInMemory() As DataTable
        Get
            If mdtAllItems Is Nothing Then
                GetAll()
            End If
            Return mdtAllItems
        End Get
    End Property

    ''' <summary>
    ''' Keeps Status&lt;=10, which with the SMS.Status values covers Unsent (0), Sending (1) and
    ''' Failed (6) but not Sent (11) or Delivered (12). The left join keeps rows whose
    ''' ReceiverContactId matches no contact, e.g. 0 from Import, and gives them a null ContactName.
    ''' </summary>
    Public Shared Function GetAll() As DataTable

        Dim cmd As OleDbCommand = GetCommand()
        cmd.CommandText = "Select  o.SenderId,o.ID,o.MobileReceiver,o.ReceiverContactId,o.SenderProfileId, o.SMS,o.SendOnDate,C.FirstName as ContactName from (( Outbox as o ) left join Contacts as c on o.ReceiverContactId=c.Id) where Status<=10 order by o.Id"

        Dim ad As New System.Data.OleDb.OleDbDataAdapter(cmd)
        ' The same DataTable object is reused and only its rows are cleared, so anything holding
        ' the reference from AllItemsInMemory sees the refill.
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
    ''' Builds a fresh table on every call and leaves the cache alone; sp is a Short, so the
    ''' concatenated filter is only digits.
    ''' </summary>
    Public Shared Function GetBySenderProfile(ByVal sp As Short) As DataTable

        Dim cmd As OleDbCommand = GetCommand()
        cmd.CommandText = "Select * from (( Outbox as o )) where Status<=10 and o.SenderProfileId=" & sp
        Dim ad As New Data.OleDb.OleDbDataAdapter(cmd)
        Dim dt As New DataTable

        ActionStart()
        ad.Fill(dt)
        ActionDone()

        Return dt
    End Function

    Private Shared dtContact As DataTable
    Private Shared ContactLastPopulated As Date

    ''' <summary>
    ''' Returns the contact's DataRow boxed as Object, or Nothing when no row has that id. The
    ''' contact table is reloaded when ContactLastPopulated is not later than
    ''' Contact.LastDateUpdated; ContactLastPopulated starts at the default Date value, the earliest
    ''' possible, so the first call loads.
    ''' </summary>
    Public Shared Function GetContactData(ByVal id As Integer) As Object
        If ContactLastPopulated <= Contact.LastDateUpdated Then
            dtContact = Contact.GetAll()
            ContactLastPopulated = Now
        End If
        Dim drs() As DataRow = dtContact.Select("id=" & id)
        If drs.Length > 0 Then
            Return drs(0)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Queues a message with ReceiverContactId 0 and SendOnDate set to now, skipping the
    ''' placeholder processing and the unlicensed trailer that Add applies.
    ''' </summary>
    Public Shared Sub Import(ByVal vSMS As String, ByVal SenderId As String, ByVal MobileReceiver As String, ByVal IsFlash As Boolean _
                           , ByVal ValidityPeriod As Short, ByVal Encoding As Short, ByVal AskDeliveryReport As Boolean, ByVal SenderProfileId As Integer)
        Dim cmd As OleDbCommand = GetCommand()
        ' OleDb binds parameters by position, not by name, so the AddWithValue calls below must
        ' stay in the same order as the placeholders in the Insert.
        cmd.Parameters.Clear()
        cmd.CommandText = "Insert Into Outbox(SMS,ReceiverContactId,SenderId,MobileReceiver,    IsFlash, ValidityPeriod, Encoding, AskDeliveryReport, SenderProfileId, Status, SendOnDate) values(@SMS,@ReceiverContactId,@SenderId,@MobileReceiver,@IsFlash,@ValidityPeriod,@Encoding,@AskDeliveryReport,@SenderProfileId,@Status,@SendOnDate)"
        cmd.Parameters.AddWithValue("SMS", vSMS)
        cmd.Parameters.AddWithValue("ReceiverContactId", 0)
        cmd.Parameters.AddWithValue("SenderId", SenderId)
        cmd.Parameters.AddWithValue("MobileReceiver", MobileReceiver)
        cmd.Parameters.AddWithValue("IsFlash", IsFlash)
        cmd.Parameters.AddWithValue("ValidityPeriod", ValidityPeriod)
        cmd.Parameters.AddWithValue("Encoding", Encoding)
        cmd.Parameters.AddWithValue("AskDeliveryReport", AskDeliveryReport)
        cmd.Parameters.AddWithValue("SenderProfileId", SenderProfileId)
        cmd.Parameters.AddWithValue("Status", SMS.Status.Unsent)
        ' SendOnDate is added with OleDbType.Date explicitly instead of the type AddWithValue
        ' would infer from a DateTime.
        cmd.Parameters.Add("SendOnDate", OleDbType.Date)
        cmd.Parameters("SendOnDate").Value = Now

        ActionStart()
        cmd.ExecuteNonQuery()
        ActionDone()

        ChangesMade()

    End Sub

    ''' <summary>
    ''' Uses the caller's command and clears its parameters first, so one command can be reused for
    ''' many inserts. Text containing '&lt;' goes through AutoText.Process with the receiver's
    ''' contact row, which is Nothing for an unknown id. The trailer is appended after that step, so
    ''' it is never processed.
    ''' </summary>
    Public Shared Sub Add(ByVal cmd As OleDbCommand, ByVal vSMS As String, ByVal ReceiverContactId As Integer, ByVal SenderId As String, ByVal MobileReceiver As String, ByVal IsFlash As Boolean _
                         , ByVal ValidityPeriod As Short, ByVal Encoding As Short, ByVal AskDeliveryReport As Boolean, ByVal SenderProfileId As Integer, ByVal SendOnDate As DateTime)

        If vSMS.Contains("<") Then
            vSMS = AutoText.Process(vSMS, GetContactData(ReceiverContactId))
        End If
        If Not VSLicenseManager.IsLicensed() Then
            vSMS = vSMS & " -SMS sent using SMS Frenzy" & " Standard"
        End If
        cmd.Parameters.Clear()
        cmd.CommandText = "Insert Into Outbox(SMS,ReceiverContactId,SenderId,MobileReceiver,    IsFlash, ValidityPeriod, Encoding, AskDeliveryReport, SenderProfileId, Status, SendOnDate) values(@SMS,@ReceiverContactId,@SenderId,@MobileReceiver,@IsFlash,@ValidityPeriod,@Encoding,@AskDeliveryReport,@SenderProfileId,@Status,@SendOnDate)"
        cmd.Parameters.AddWithValue("SMS", vSMS)
        cmd.Parameters.AddWithValue("ReceiverContactId", ReceiverContactId)
        cmd.Parameters.AddWithValue("SenderId", SenderId)
        cmd.Parameters.AddWithValue("MobileReceiver", MobileReceiver)
        cmd.Parameters.AddWithValue("IsFlash", IsFlash)
        cmd.Parameters.AddWithValue("ValidityPeriod", ValidityPeriod)
        cmd.Parameters.AddWithValue("Encoding", Encoding)
        cmd.Parameters.AddWithValue("AskDeliveryReport", AskDeliveryReport)
        cmd.Parameters.AddWithValue("SenderProfileId", SenderProfileId)
        ' Every new row starts as Unsent (0), so it shows in GetAll and GetCount until SaveAsSent
        ' moves it above 10.
        cmd.Parameters.AddWithValue("Status", SMS.Status.Unsent)
        cmd.Parameters.Add("SendOnDate", OleDbType.Date)
        cmd.Parameters("SendOnDate").Value = SendOnDate


        ActionStart()
        cmd.ExecuteNonQuery()
        ActionDone()

        ChangesMade()

    End Sub

    Public Shared Sub UpdateSMS(ByVal cmd As OleDbCommand, ByVal ID As Integer, ByVal SMS As String, ByVal Encoding As String)
        cmd.Parameters.Clear()
        cmd.CommandText = "Update Outbox set SMS=@SMS,Encoding=@Encoding where Id=@Id"
        cmd.Parameters.AddWithValue("SMS", SMS)
        cmd.Parameters.AddWithValue("Encoding", Encoding)
        cmd.Parameters.AddWithValue("ID", ID)

        ActionStart()
        cmd.ExecuteNonQuery()
        ActionDone()

        ChangesMade()

    End Sub

    ''' <summary>
    ''' Setting Status to Sent (11) moves the row out of this class's Status&lt;=10 view and into
    ''' SentSMS.GetAll, so both classes are marked changed.
    ''' </summary>
    Friend Shared Sub SaveAsSent(ByVal cmd As OleDbCommand, ByVal ID As Integer, ByVal SentDate As Date, ByVal SentTimeTaken As Integer, ByVal Port As String)
        cmd.Parameters.Clear()
        cmd.CommandText = "Update Outbox set SentDate=@SentDate, Port=@Port,SentTimeTaken=@SentTimeTaken,Status=@Status where Id=@Id"
        cmd.Parameters.Add("SentDate", OleDbType.Date)
        cmd.Parameters("SentDate").Value = SentDate
        cmd.Parameters.AddWithValue("Port", Port)
        cmd.Parameters.AddWithValue("SentTimeTaken", SentTimeTaken)
        cmd.Parameters.AddWithValue("Status", SMS.Status.Sent)
        cmd.Parameters.AddWithValue("Id", ID)

        ActionStart()
        cmd.ExecuteNonQuery()
        ActionDone()

        ChangesMade() : SentSMS.ChangesMade()

    End Sub

    ''' <summary>
    ''' Failed is 6, still within Status&lt;=10, so the row stays in this class's view and only
    ''' Outbox is marked changed.
    ''' </summary>
    Friend Shared Sub SaveAsFailed(ByVal cmd As OleDbCommand, ByVal ID As Integer, ByVal SentDate As Date, ByVal SentTimeTaken As Integer, ByVal Port As String)
        cmd.Parameters.Clear()
        cmd.CommandText = "Update Outbox set SentDate=@SentDate, Port=@Port,SentTimeTaken=@SentTimeTaken,Status=@Status where Id=@Id"
        cmd.Parameters.Add("SentDate", OleDbType.Date)
        cmd.Parameters("SentDate").Value = SentDate
        cmd.Parameters.AddWithValue("Port", Port)
        cmd.Parameters.AddWithValue("SentTimeTaken", SentTimeTaken)
        cmd.Parameters.AddWithValue("Status", SMS.Status.Failed)
        cmd.Parameters.AddWithValue("Id", ID)

        ActionStart()
        cmd.ExecuteNonQuery()
        ActionDone()

        ChangesMade()

    End Sub

    ''' <summary>
    ''' Only pieces that parse as Integer reach the SQL, re-rendered by ToString, e.g. ' 3,x, 07'
    ''' gives ids 3 and 7 and 'in (3,7)'. An empty string, or one with no number, exits after
    ''' disposing the command.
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
        cmd.CommandText = String.Format("Delete from Outbox where id in ({0})", String.Join(",", ids))
        ActionStart()
        cmd.ExecuteNonQuery()
        ActionDone()
        cmd.Dispose()

        ChangesMade()
    End Sub

    ''' <summary>
    ''' Counts the same Status&lt;=10 rows that GetAll loads, without the join, and stamps
    ''' LastDateUpdated as ChangesMade would.
    ''' </summary>
    Public Shared Function GetCount() As Integer
        Dim cmd As OleDbCommand = Database.GetCommand(), Count As Integer = 0
        cmd.CommandText = String.Format("select count(*) from outbox where Status<=10")
        ActionStart()
        Count = CInt(cmd.ExecuteScalar())
        ActionDone()
        cmd.Dispose()

        LastDateUpdated = Now

        Return Count
    End Function

End Class
