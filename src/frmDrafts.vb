' A Windows Forms screen that lists saved SMS drafts in a grid and lets the user edit, delete or
' send them, filtered by a sender-profile list and a search box. PopulateSP fills the profile list
' from the in-memory profile table. Changing its selection calls PopulateDrafts, which rebuilds
' dvDrafts, the view that the grid, the search filter and SendSMS all share. CheckForUpdates runs
' on each activation and after a send, compares the stored population times with the data's last
' update times, and reloads only what changed. SendSMS passes each selected draft, expanded per
' contact for distribution lists, to Drafts.SendSMSAsCopy and then connects each sender profile
' used.
Imports System.Data.OleDb
Public Class frmDrafts

    Private bFont As System.Drawing.Font
    ''' <summary>
    ''' Index 0 of lstSP is the "All Items" entry added by PopulateSP, so list index n maps to dvSP
    ''' row n-1. For example, index 3 reads row 2's ProfileId. Both "All Items" and no selection
    ''' (-1) give 0, which means no profile filter.
    ''' </summary>
    Private ReadOnly Property CurrentSPId() As Integer
        Get
            If lstSP.SelectedIndex > 0 Then
                Return dvSP(lstSP.SelectedIndex - 1).Item("ProfileId")
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Times of the last reload, compared in CheckForUpdates against Drafts.LastDateUpdated and
    ''' SenderProfiles.LastDateUpdated.
    ''' </summary>
    Private PopulationDateDrafts As Date
    Private PopulationDateSP As Date
    Private dvSP As System.Data.DataView
    ''' <summary>
    ''' Set while lstSP is cleared and refilled, so selection events raised then do not reload
    ''' drafts against a half-built list.
    ''' </summary>
    Private IsSPPopulating As Boolean
    Public Sub PopulateSP()
        Dim i As Integer
        If dvSP IsNot Nothing Then dvSP.Dispose()

        'populate sender profiles
        dvSP = New System.Data.DataView(SenderProfiles.AllItemsInMemory)
        IsSPPopulating = True
        lstSP.Items.Clear()
        lstSP.Items.Add("All Items")
        For i = 0 To dvSP.Count - 1
            lstSP.Items.Add(dvSP(i).Item("Name"))
        Next
        IsSPPopulating = False
        PopulationDateSP = Now
    End Sub

    Private Sub lstSP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSP.SelectedIndexChanged
        If Not IsSPPopulating Then PopulateDrafts()
    End Sub

    Public Sub PopulateDrafts()
        ' Each call builds a new view with the profile filter; search text typed earlier is
        ' applied on top of it again.
        dvDrafts = New System.Data.DataView(Drafts.GetAll())
        gvSMS.DataSource = dvDrafts
        ' A profile id of 0 clears the filter so drafts from every profile are shown.
        If CurrentSPId = 0 Then
            dvDrafts.RowFilter = ""
        Else
            dvDrafts.RowFilter = String.Format("SenderProfileId={0}", CurrentSPId)
        End If
        ' Calling the handler directly replaces the profile-only filter just set with one that
        ' combines the search text and the profile.
        If txtSearch.Text <> "" Then txtSearch_TextChanged(txtSearch, EventArgs.Empty)
        PopulationDateDrafts = Now
    End Sub

    Public Sub New()
        'This call is required by the designer.
        InitializeComponent()
        ' Setting SelectedIndex to 0 after the list is filled is relied on to trigger the first
        ' PopulateDrafts through the selection handler; dvDrafts stays Nothing until then.
        PopulateSP()
        lstSP.SelectedIndex = 0
        lstSP.TextColor = System.Drawing.ColorTranslator.FromHtml("#416FA5")

        ' Built once from the grid's default font and reused by CellFormatting for
        ' distribution-list rows.
        bFont = New Font(gvSMS.DefaultCellStyle.Font, FontStyle.Bold)

    End Sub

    Public Sub EditSMS()

        Dim frm As frmComposeSMS
        Dim sms As String
        ' With a selection, the IDs of all selected rows and the text of the first selected row go
        ' to the composer; if ShowMe returns Nothing, nothing is edited. Without a selection, an
        ' empty composer opens.
        If gvSMS.SelectedRows.Count > 0 Then
            frm = frmComposeSMS.ShowMe
            If frm Is Nothing Then Exit Sub
            sms = gvSMS.SelectedRows(0).Cells("SMS").Value
            frm.EditDrafts(ControlHelper.GetIDsToList(gvSMS, True), sms)
        Else
            frmComposeSMS.ShowMe()
        End If
        
    End Sub

    Public Sub DeleteSMS()
        Dim ids As String = ControlHelper.GetIDs(gvSMS, True)
        If ids.Length > 0 Then
            ' The count shown comes from SelectedRows, while the delete uses the ids gathered
            ' above.
            If MessageBox.Show(String.Format("You are about to delete {0} SMS. Continue?", gvSMS.SelectedRows.Count), "Delete Contacts", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Drafts.Delete(ids)
                PopulateDrafts()
                ShowSuccess("SMS were deleted successfully.")
            Else
                ShowInfo("Delete SMS Cancelled.")
            End If
        Else
            MessageBox.Show("No SMS selected to delete.", "Delete SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub


    Private Sub gv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvSMS.KeyDown
        If e.KeyCode = Keys.Enter Then
            EditSMS()
        End If
    End Sub

    Private Sub gv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvSMS.MouseDoubleClick
        EditSMS()
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        frmComposeSMS.ShowMe()
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        EditSMS()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteSMS()
    End Sub

    Private Sub gvSMS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles gvSMS.CellFormatting

        If e.RowIndex < 0 Then Exit Sub
        ' The "To" cell shows the contact name when ReceiverContactId is positive, else the list
        ' name when DLId is positive, else the raw mobile number. Appending "" turns a DBNull into
        ' a string, so Val yields 0 for a missing id.
        If gvSMS.Columns(e.ColumnIndex).HeaderText = "To" Then
            Dim dv As DataRowView = gvSMS.Rows(e.RowIndex).DataBoundItem
            If Val(dv("ReceiverContactId") & "") > 0 Then
                e.Value = dv("ContactName")
            ElseIf Val(dv("DLId") & "") > 0 Then
                e.Value = dv("DLName")
                ' The whole row turns bold, marking drafts addressed to a distribution list.
                gvSMS.Rows(e.RowIndex).DefaultCellStyle.Font = bFont
            Else
                e.Value = dv("MobileReceiver")
            End If
        End If
    End Sub

    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        Dim btn As Button = CType(sender, Button)
        ' The menu opens just below the button, aligned with its left edge.
        cmnOptions.Show(btn, New Point(0, btn.Height))
    End Sub

    Public Sub SendSMS(ByVal asCopy As Boolean)
        If gvSMS.SelectedRows.Count <= 0 Then Exit Sub
        Dim rowCount As Integer = gvSMS.SelectedRows.Count
        ' One command is shared by every SendSMSAsCopy call inside the ActionStart/ActionDone
        ' bracket.
        Dim cmd As OleDbCommand = GetCommand()
        Dim dv As DataRowView
        Dim contacts As DataTable
        Database.ActionStart()
        ShowProgress(0, rowCount, "Moving SMS to Outbox")
        Dim i As Integer
        Dim sIds As New List(Of Integer)
        For i = 0 To rowCount - 1
            ' The grid row index is used directly as an index into dvDrafts, the view the grid is
            ' bound to.
            dv = dvDrafts(gvSMS.SelectedRows(i).Index)
            ' A draft for a distribution list makes one call per contact in the list, with the
            ' contact's Id and Mobile in place of the draft's receiver. For example, a list of 3
            ' contacts gives 3 calls for that draft.
            If Val(dv("DLId") & "") > 0 Then
                contacts = Contact.GetByDistributionList(dv("DLId"))
                Dim dr As DataRow
                Dim j As Integer
                For j = 0 To contacts.Rows.Count - 1
                    dr = contacts.Rows(j)
                    Drafts.SendSMSAsCopy(cmd, dv("Id"), dv("SMS"), dr("Id"), dv("SenderId"), dr("Mobile"), dv("Encoding"), dv("IsFlash"), dv("AskDeliveryReport"), dv("SenderProfileId"), Now)
                    ' sIds collects each sender profile once, however many messages use it.
                    If Not sIds.Contains(dv("SenderProfileId")) Then sIds.Add(dv("SenderProfileId"))
                Next
            Else
                Drafts.SendSMSAsCopy(cmd, dv("Id"), dv("SMS"), dv("ReceiverContactId"), dv("SenderId"), dv("MobileReceiver"), dv("Encoding"), dv("IsFlash"), dv("AskDeliveryReport"), dv("SenderProfileId"), Now)
                If Not sIds.Contains(dv("SenderProfileId")) Then sIds.Add(dv("SenderProfileId"))
            End If
            ShowProgress(i, rowCount, "Moving SMS to Outbox")
        Next

        ' Unless sending a copy, the selected drafts are deleted after all of them have been
        ' passed on, and CheckForUpdates then reloads the grid.
        If Not asCopy Then
            Drafts.Delete(ControlHelper.GetIDs(gvSMS, True))
            CheckForUpdates()
        End If


        ShowProgress(rowCount + 1, rowCount, "")
        Database.ActionDone()

        ' Each distinct profile used is connected once, and only when the app is online.
        If Not App.IsOffline Then

            For i = 0 To sIds.Count - 1

                DeviceConnections.Connect(True, sIds(i))

            Next
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub SendSMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendSMSToolStripMenuItem.Click
        SendSMS(False)
    End Sub

    Private Sub btnSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSMS.Click
        SendSMS(False)
    End Sub

    Private Sub SendACopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendACopyToolStripMenuItem.Click
        SendSMS(True)
    End Sub

    ''' <summary>
    ''' Rebuilt by PopulateDrafts and read by the search handler and by SendSMS.
    ''' </summary>
    Private dvDrafts As System.Data.DataView
    Public Shared Sub ShowMe()
        UIManager.ShowFormWithPanelSingle("frmDrafts")
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        CheckForUpdates()
    End Sub


    ''' <summary>
    ''' The profile check takes priority; when both have changed, the drafts reload through the
    ''' selection reset rather than the ElseIf branch.
    ''' </summary>
    Public Sub CheckForUpdates()
        If SenderProfiles.LastDateUpdated > PopulationDateSP Then
            PopulateSP()
            ' The rebuilt list has no selection; All Items reloads the drafts to match it.
            lstSP.SelectedIndex = 0
        ElseIf Drafts.LastDateUpdated > PopulationDateDrafts Then
            PopulateDrafts()
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' The characters [ ] * % are wrapped in brackets so LIKE matches them literally, and
        ' single quotes are doubled for the string literal. For example, typing 50% produces like
        ' '%50[%]%'.
        Dim filterText As New System.Text.StringBuilder()
        For Each ch As Char In txtSearch.Text
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    filterText.Append("[").Append(ch).Append("]")
                Case "'"c
                    filterText.Append("''")
                Case Else
                    filterText.Append(ch)
            End Select
        Next
        ' The chosen profile stays a condition of the search.
        dvDrafts.RowFilter = String.Format("(SMS like '%{0}%' or MobileReceiver like '%{0}%' or ContactName like '%{0}%')", filterText.ToString()) & IIf(CurrentSPId = 0, "", " and SenderProfileId=" & CurrentSPId)
    End Sub
End Class
