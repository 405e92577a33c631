''' <summary>
''' The sent items that SentSMS serves, in the manner of frmOutbox: search, delete, and a reload on
''' Activated when messages were sent since.
''' </summary>
Public Class frmSentSMS
    Dim dvSent As DataView
    ''' <summary>
    ''' When the grid was last loaded; compared with SentSMS.LastDateUpdated to decide whether to
    ''' reload.
    ''' </summary>
    Dim PopulationDateSent As Date

    Public Sub New()
        InitializeComponent()
        PopulateSent()
    End Sub

    Sub PopulateSent()
        ' A new view replaces the old one, so a search filter set earlier does not apply to the
        ' reloaded rows.
        dvSent = New DataView(SentSMS.GetAll())
        gvSMS.DataSource = dvSent
        PopulationDateSent = Now
    End Sub

    Sub CheckForUpdates()
        ' Reloads only when SentSMS changed after the last load, e.g. loaded at 10:00 and updated
        ' at 10:05.
        If SentSMS.LastDateUpdated > PopulationDateSent Then PopulateSent()
    End Sub

    Sub DeleteSMS()
        ' An empty id string gets the error message, and nothing is deleted.
        Dim strID As String = ControlHelper.GetIDs(gvSMS, True)
        If strID.Length > 0 Then
            ' The count shown is the grid's number of selected rows.
            If MessageBox.Show(String.Format("You are about to delete {0} SMS. Continue?", gvSMS.SelectedRows.Count), "Delete SMS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                SentSMS.Delete(strID)
                PopulateSent()
                App.ShowSuccess("SMS were deleted successfully.")
            Else
                App.ShowInfo("Delete SMS Cancelled.")
            End If
        Else
            MessageBox.Show("No SMS selected to delete.", "Delete SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub gvSMS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles gvSMS.CellFormatting
        ' In the To column, a row linked to a contact shows the contact's name; a missing or 0
        ' ReceiverContactId keeps the stored value.
        If e.RowIndex >= 0 AndAlso gvSMS.Columns(e.ColumnIndex).HeaderText = "To" Then
            Dim dr As DataRowView = CType(gvSMS.Rows(e.RowIndex).DataBoundItem, DataRowView)
            If Val(dr("ReceiverContactId") & "") > 0 Then e.Value = dr("ContactName")
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' The escaped search text goes into three LIKE clauses joined by or, so a match in the
        ' message, number or contact name keeps the row.
        dvSent.RowFilter = String.Format("SMS like '%{0}%' or MobileReceiver like '%{0}%' or ContactName like '%{0}%'", frmContactList.EscapeFilterText(txtSearch.Text))
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteSMS()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        CheckForUpdates()
    End Sub

    Shared Sub ShowMe()
        UIManager.ShowFormWithPanelSingle("frmSentSMS")
    End Sub
End Class
