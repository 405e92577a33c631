' Shows outbox SMS in a grid, filtered by the sender profile picked in a list whose first entry,
' All Items, stands for profile id 0. PopulateSP rebuilds that list while a flag holds back the
' selection handler, and PopulateOutbox reloads the grid and reapplies the profile filter and any
' search text. On activation, the population timestamps are compared with the profiles' and
' outbox's last-update times, so only stale data is reloaded. Edit, delete, file import and
' sending act on the selected rows or the current profile.
Imports Microsoft.Office.Interop

Public Class frmOutbox

    Dim bFont As Font
    ''' <summary>
    ''' Compared with Outbox.LastDateUpdated in CheckForUpdates to decide whether the grid is stale.
    ''' </summary>
    Dim PopulationDateOutbox As Date
    Dim PopulationDateSP As Date

    Dim dvSP As DataView
    ''' <summary>
    ''' True while the list is being rebuilt, so that item changes in it do not reload the outbox.
    ''' </summary>
    Dim IsSPPopulating As Boolean

    Dim dvOutbox As DataView

    Public Sub New()
        InitializeComponent()
        PopulateSP()
        ' Set after PopulateSP has cleared the flag, so this selection goes through the handler
        ' that loads the outbox and creates dvOutbox.
        lstSP.SelectedIndex = 0
        lstSP.TextColor = System.Drawing.ColorTranslator.FromHtml("#416FA5")

        bFont = New Font(gvSMS.DefaultCellStyle.Font, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' List indexes are one ahead of dvSP rows because of All Items: index 3 reads the ProfileId of
    ''' dvSP row 2, and index 0 or -1 gives 0, meaning no profile filter.
    ''' </summary>
    Private ReadOnly Property CurrentSPId() As Integer
        Get
            If lstSP.SelectedIndex > 0 Then
                Return CInt(dvSP.Item(lstSP.SelectedIndex - 1)("ProfileId"))
            Else
                Return 0
            End If
        End Get
    End Property

    Sub PopulateSP()
        ' The previous view is disposed before it is replaced on each rebuild.
        If dvSP IsNot Nothing Then dvSP.Dispose()
        dvSP = New DataView(SenderProfiles.AllItemsInMemory)

        IsSPPopulating = True


        lstSP.Items.Clear()
        lstSP.Items.Add("All Items")


        ' Names are added in dvSP order, which keeps the index-minus-one mapping in CurrentSPId
        ' valid.
        For i As Integer = 0 To dvSP.Count - 1
            lstSP.Items.Add(dvSP.Item(i)("Name"))
        Next

        IsSPPopulating = False
        PopulationDateSP = Now

    End Sub
    Private Sub lstSP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSP.SelectedIndexChanged
        If Not IsSPPopulating Then PopulateOutbox()
    End Sub

    Sub PopulateOutbox()
        ' A fresh view is built on each call and bound to the grid, and the profile filter is set
        ' on it afterwards.
        dvOutbox = New DataView(Outbox.GetAll())
        gvSMS.DataSource = dvOutbox
        If CurrentSPId = 0 Then
            dvOutbox.RowFilter = ""
        Else
            dvOutbox.RowFilter = String.Format("SenderProfileId={0}", CurrentSPId)
        End If
        ' Search text typed earlier is applied on top of the profile filter again.
        If txtSearch.Text <> "" Then txtSearch_TextChanged(txtSearch, EventArgs.Empty)
        PopulationDateOutbox = Now
    End Sub

    Sub EditSMS()
        If gvSMS.SelectedRows.Count > 0 Then
            ' When ShowMe returns Nothing, nothing is edited.
            Dim f As frmComposeSMS = frmComposeSMS.ShowMe
            If f Is Nothing Then Exit Sub

            Dim smsText As String = CStr(gvSMS.SelectedRows(0).Cells("SMS").Value)

            ' The IDs of all selected rows are passed, but only the first selected row's text.
            f.EditOutbox(ControlHelper.GetIDsFromDataviewToList(gvSMS, "ID", True), smsText)
        Else
            frmComposeSMS.ShowMe()
        End If
    End Sub

    ''' <summary>
    ''' Builds a comma-separated ID string such as "5,9". With SelectedOnly it returns "" when
    ''' nothing is selected; otherwise a selection still wins, and all rows are used only when
    ''' nothing is selected. Grid row indexes are used as dvOutbox indexes, which relies on the grid
    ''' being bound to dvOutbox.
    ''' </summary>
    Function GetIds(Optional ByVal SelectedOnly As Boolean = True)
        'Try to get at least one ID
        Dim dv As DataView = dvOutbox
        Dim gv As DataGridView = gvSMS
        Dim strID As String = ""
        If SelectedOnly Or (gv.SelectedRows.Count > 0) Then
            If gv.SelectedRows.Count = 0 Then Return ""
            strID = CStr(dv.Item(gv.SelectedRows(0).Index)("ID"))

            For i As Integer = 1 To gv.SelectedRows.Count - 1
                strID = strID & "," & dv.Item(gv.SelectedRows(i).Index)("ID")
            Next
        Else
            If gv.Rows.Count > 0 Then
                strID = CStr(dv.Item(gv.Rows(0).Index)("ID"))

                For i As Integer = 1 To gv.Rows.Count - 1
                    strID = strID & "," & dv.Item(gv.Rows(i).Index)("ID")
                Next
            End If
        End If
        Return strID
    End Function

    Sub DeleteSMS()
        Dim strID As String = CStr(GetIds())
        If strID.Length > 0 Then
            ' The count in the prompt is the number of selected rows.
            Dim ans As DialogResult = MessageBox.Show(String.Format("You are about to delete {0} SMS. Continue?", gvSMS.SelectedRows.Count), "Delete Contacts", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ans = Windows.Forms.DialogResult.Yes Then
                Outbox.Delete(strID)
                ' The grid is reloaded so the deleted rows disappear.
                PopulateOutbox()
                App.ShowSuccess("SMS were deleted successfully.")
            Else
                App.ShowInfo("Delete SMS Cancelled.")
            End If

        Else
            MessageBox.Show("No SMS selected to delete.", "Delete SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub gvSMS_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvSMS.DragDrop
        ' Only the first dropped file is imported, tagged with the current profile id, which is 0
        ' under All Items.
        Dim fileList() As String = CType(e.Data.GetData(DataFormats.FileDrop, True), String())
        If fileList IsNot Nothing Then
            DataImporter.ImportSMSFromFile(fileList(0), CurrentSPId)
        Else
        End If
    End Sub

    Private Sub gvSMS_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvSMS.DragEnter
        ' Any drag over the grid is accepted as a copy.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub gv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvSMS.KeyDown
        If e.KeyCode = Keys.Enter Then
            EditSMS()
        ElseIf e.KeyCode = Keys.V And e.Control Then
            ' Ctrl+V imports the first file in the clipboard's file list, with its path
            ' lowercased.
            If Clipboard.ContainsFileDropList Then
                Dim fName As String = Clipboard.GetFileDropList.Item(0).ToLower
                DataImporter.ImportSMSFromFile(fName, CurrentSPId)
            End If
        End If
    End Sub

    Private Sub gv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvSMS.MouseDoubleClick
        EditSMS()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        frmComposeSMS.ShowMe()

    End Sub
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        EditSMS()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteSMS()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        Dim btn As Button = CType(sender, Button)
        ' The options menu opens just below the button.
        cmnOptions.Show(btn, New Point(0, btn.Height))
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub gvSMS_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles gvSMS.CellFormatting
        ' Header rows (index -1) are skipped.
        If e.RowIndex >= 0 Then
            If gvSMS.Columns.Item(e.ColumnIndex).HeaderText = "To" Then
                Dim dr As DataRowView = CType(gvSMS.Rows.Item(e.RowIndex).DataBoundItem, DataRowView)
                ' Appending "" makes a DBNull id read as 0, so rows without a contact show the raw
                ' mobile number instead of a contact name.
                If Val(dr("ReceiverContactId") & "") > 0 Then
                    e.Value = dr("ContactName")
                Else
                    e.Value = dr("MobileReceiver")
                End If
            End If
        End If
    End Sub

    Shared Sub ShowMe()
        ' Display is handed to UIManager by form name.
        UIManager.ShowFormWithPanelSingle("frmOutbox")
    End Sub


    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        CheckForUpdates()
    End Sub

    Sub CheckForUpdates()

        ' After a profile change the rebuilt list has no selection; All Items reloads the outbox
        ' to match it.
        If SenderProfiles.LastDateUpdated > PopulationDateSP Then
            PopulateSP()
            lstSP.SelectedIndex = 0
        ElseIf Outbox.LastDateUpdated > PopulationDateOutbox Then
            PopulateOutbox()
        End If
    End Sub

    Private Sub NewSMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSMSToolStripMenuItem.Click
        frmComposeSMS.ShowMe()

    End Sub

    Private Sub btnStartSending_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartSending.Click
        ' Nothing happens when the outbox is empty. Under All Items, the profile of the first
        ' selected row is used, or 0 when no row is selected.
        If dvOutbox.Count > 0 Then
            If CurrentSPId = 0 Then
                If gvSMS.SelectedRows.Count > 0 Then
                    DeviceConnections.Connect(True, CInt(dvOutbox.Item(gvSMS.SelectedRows(0).Index)("SenderProfileId")))
                Else
                    DeviceConnections.Connect(True, 0)
                End If

            Else
                DeviceConnections.Connect(True, CurrentSPId)
            End If
        End If

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Escapes the search text for a RowFilter LIKE pattern: quotes are doubled and brackets
        ' and wildcards are wrapped in brackets, so "50%" becomes "50[%]" and matches a literal
        ' percent sign.
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In txtSearch.Text
            Select Case ch
                Case "'"c : sb.Append("''")
                Case "["c, "]"c, "%"c, "*"c : sb.Append("[").Append(ch).Append("]")
                Case Else : sb.Append(ch)
            End Select
        Next
        ' The chosen profile stays a condition of the search.
        dvOutbox.RowFilter = String.Format("(SMS like '%{0}%' or MobileReceiver like '%{0}%' or ContactName like '%{0}%')", sb.ToString()) & IIf(CurrentSPId = 0, "", " and SenderProfileId=" & CurrentSPId)
    End Sub
End Class
