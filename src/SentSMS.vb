' Reads the finished rows of the Outbox table, those with Status above 10 (Sent 11 and Delivered
' 12), into one shared DataTable, and deletes rows by id. Outbox.SaveAsSent calls this class's
' ChangesMade because it moves rows into this view.
Imports System.Data.OleDb

Public Class SentSMS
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

    Public Shared Function GetAll() As DataTable

        Dim cmd As OleDbCommand = GetCommand()
        ' SentTimeTaken is divided by 1000 in the query, so a stored 2500 shows as 2.5. The other
        ' columns come as stored, with ContactName null when no contact matches.
        cmd.CommandText = "Select o.Id,o.SMS,o.ReceiverContactId,o.SenderId,o.MobileReceiver,o.IsFlash,o.ValidityPeriod,o.Encoding,o.AskDeliveryReport,o.SenderProfileId,o.RemoteSMSNo,o.Reason,o.SendOnDate,o.SentDate,(o.SentTimeTaken/1000) as SentTimeTaken,o.Port,o.Status,C.FirstName as ContactName from (( Outbox as o ) left join Contacts as c on o.ReceiverContactId=c.Id) where Status>10 order by o.Id"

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
    ''' Deletes from Outbox by id without checking Status, so any Outbox id given here is removed;
    ''' only SentSMS is marked changed.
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

End Class
