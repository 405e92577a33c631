''' <summary>
''' Stores SMS drafts and caches them all in a shared DataTable that also carries the linked
''' contact's first name and the distribution list's name. Methods that take a command let the
''' caller reuse one command across several steps; Add, UpdateSMS and GetAll(cmd) clear its
''' parameters before setting new SQL. Add, UpdateSMS and Delete stamp LastDateUpdated through
''' ChangesMade but do not refill the cache, so callers reload it with GetAll when they need current
''' rows. SendSMSAsCopy turns a draft's values into an Outbox entry.
''' </summary>
Public Class Drafts

    Public Shared LastDateUpdated As Date
    Public Shared Sub ChangesMade()
        LastDateUpdated = Now
    End Sub
    Private Shared mdtAllItems As DataTable
    Public Shared ReadOnly Property AllItemsInMemory As DataTable
        Get
            If mdtAllItems Is Nothing Then
                GetAll()
            End If
            Return mdtAllItems
        End Get
    End Property

    Public Shared Function GetAll() As DataTable
        ' The Using block disposes the temporary command once the shared cache has been refilled.
        Using cmd As OleDb.OleDbCommand = Database.GetCommand
            GetAll(cmd)
        End Using
        Return mdtAllItems
    End Function
    Public Shared Function GetAll(cmd As OleDb.OleDbCommand) As DataTable
        cmd.Parameters.Clear()
        ' Jet SQL needs the parentheses to chain two joins; both are left joins, so a draft with
        ' no list or contact still appears, with DLName or ContactName null.
        cmd.CommandText = "Select d.*,C.FirstName as ContactName,dl.Name as DLName from (( Drafts as d ) left join DistributionLists as dl on d.DLId=dl.Id) left join Contacts as c on d.ReceiverContactId=c.Id order by d.Id"
        Dim adp As New OleDb.OleDbDataAdapter(cmd)
        If mdtAllItems Is Nothing Then
            mdtAllItems = New DataTable
        Else
            ' Only rows are cleared, so the table object and its columns stay in place for
            ' anything bound to it.
            mdtAllItems.Rows.Clear()
        End If
        Database.ActionStart()
        adp.Fill(mdtAllItems)
        Database.ActionDone()
        Return mdtAllItems
    End Function
    Public Shared Sub Add(cmd As OleDb.OleDbCommand, SMS As String, ReceiverContactId As Integer, SenderId As String, MobileReceiver As String,
                         IsFlash As Boolean, ValidityPeriod As Int16, Encoding As Int16, AskDeliveryReport As Boolean, DLId As Integer, SenderProfileId As Integer)
        ' The caller's command may still hold parameters from an earlier call, and OleDb binds by
        ' position, so they are cleared before the ten new ones are added in placeholder order.
        cmd.Parameters.Clear()
        cmd.CommandText = "Insert Into Drafts(SMS,ReceiverContactId,SenderId,MobileReceiver,IsFlash,ValidityPeriod,Encoding,AskDeliveryReport,DLId,SenderProfileId) values(@SMS,@ReceiverContactId,@SenderId,@MobileReceiver,@IsFlash,@ValidityPeriod,@Encoding,@AskDeliveryReport,@DLId,@SenderProfileId)"
        cmd.Parameters.AddWithValue("SMS", SMS)
        cmd.Parameters.AddWithValue("ReceiverContactId", ReceiverContactId)
        cmd.Parameters.AddWithValue("SenderId", SenderId)
        cmd.Parameters.AddWithValue("MobileReceiver", MobileReceiver)
        cmd.Parameters.AddWithValue("IsFlash", IsFlash)
        cmd.Parameters.AddWithValue("ValidityPeriod", ValidityPeriod)
        cmd.Parameters.AddWithValue("Encoding", Encoding)
        cmd.Parameters.AddWithValue("AskDeliveryReport", AskDeliveryReport)
        cmd.Parameters.AddWithValue("DLId", DLId)
        cmd.Parameters.AddWithValue("SenderProfileId", SenderProfileId)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        Database.ActionDone()
        ChangesMade()
    End Sub
    Public Shared Sub UpdateSMS(cmd As OleDb.OleDbCommand, ID As Integer, SMS As String, [Encoding] As String)
        cmd.Parameters.Clear()
        cmd.CommandText = "Update Drafts set SMS=@SMS,Encoding=@Encoding where Id=@Id"
        cmd.Parameters.AddWithValue("SMS", SMS)
        ' Encoding arrives here as a string and is handed to the database as it is.
        cmd.Parameters.AddWithValue("Encoding", [Encoding])
        cmd.Parameters.AddWithValue("ID", ID)
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        Database.ActionDone()
        ChangesMade()
    End Sub

    Public Shared Sub Delete(CommaSeparatedIDs As String)
        Dim cmd As OleDb.OleDbCommand = Database.GetCommand
        cmd.CommandText = String.Format("Delete from Drafts where id in ({0})", String.Join(",", CommaSeparatedIDs.Split(","c).Select(Function(s) CLng(Val(s)))))
        Database.ActionStart()
        cmd.ExecuteNonQuery()
        Database.ActionDone()
        cmd.Dispose()
        ChangesMade()
    End Sub
    Public Shared Sub SendSMSAsCopy(cmd As OleDb.OleDbCommand, ID As Integer, SMS As String, ReceiverContactId As Integer, SenderId As String, MobileReceiver As String,
                         [Encoding] As String, IsFlash As Boolean, IsDelivery As Boolean, SenderProfileId As Integer, SendOnDate As Date)
        Database.ActionStart()
        ' The validity period is passed as the fixed value 4, and Encoding must be numeric text,
        ' because CShort throws an InvalidCastException on anything else.
        Outbox.Add(cmd, SMS, ReceiverContactId, SenderId, MobileReceiver, IsFlash, 4, CShort([Encoding]), IsDelivery, SenderProfileId, SendOnDate)
        Database.ActionDone()
    End Sub
End Class
