''' <summary>
''' A Windows Forms screen that lists contacts in a grid, filtered by the distribution list picked
''' in lstDistributionList. Entry 0 of that list is "Show All Contacts", and entry n maps to row n-1
''' of dvDL. PopulateDL rebuilds the list and the "Add To" and "Move To" submenus. A change of
''' selection then reloads the grid through PopulateContacts, which also reapplies any search
''' filter. CheckForUpdates runs whenever the form is activated and after deletes: it compares the
''' model's LastDateUpdated stamps with the times the form last loaded, and reloads what is stale.
''' Add, move, remove, delete and SMS actions work on the rows selected in the grid and then refresh
''' the grid.
''' </summary>
Public Class frmContactList
    Dim bFont As Drawing.Font
    ''' <summary>
    ''' View over the in-memory distribution-list table. Its row order defines the list box entries
    ''' and the menu items, offset by one for the "Show All Contacts" entry.
    ''' </summary>
    Dim dvDL As DataView
    Dim dtContacts As DataTable
    ''' <summary>
    ''' Set to Now after each load and compared in CheckForUpdates with Contact.LastDateUpdated and
    ''' DistributionList.LastDateUpdated.
    ''' </summary>
    Dim PopulationDateContacts As DateTime
    Dim PopulationDateDL As DateTime
    ''' <summary>
    ''' True while PopulateDL rebuilds the list box, so the SelectedIndexChanged handler does not
    ''' reload contacts for each intermediate index.
    ''' </summary>
    Dim IsDLPopulating As Boolean = False
   
    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, because gvContacts and its default cell font exist only
        ' after that call.
        bFont = New Drawing.Font(gvContacts.DefaultCellStyle.Font, Drawing.FontStyle.Strikeout)
        PopulateDL()
        ' Selecting "Show All Contacts" loads the grid through the SelectedIndexChanged handler
        ' when the index actually changes.
        lstDistributionList.SelectedIndex = 0
        lstDistributionList.TextColor = ColorTranslator.FromHtml("#416FA5")

    End Sub
    ''' <summary>
    ''' Returns 0 for "Show All Contacts" or for no selection; otherwise the Id of the matching dvDL
    ''' row. For example, selected index 3 reads dvDL(2).
    ''' </summary>
    Private ReadOnly Property CurrentDLId() As Integer
        Get
            If lstDistributionList.SelectedIndex > 0 Then
                Return dvDL(lstDistributionList.SelectedIndex - 1).Item("Id")
            Else
                Return 0
            End If
        End Get
    End Property
    Public Sub PopulateDL()
        Dim SelIndex As Integer
        Dim i As Integer
        Dim xItem As ToolStripMenuItem

        ' The view is created only once; later calls reuse it over the same in-memory table.
        If dvDL Is Nothing Then
            dvDL = New DataView(DistributionList.AllItemsInMemory)
        End If

        IsDLPopulating = True
        ' The selection is remembered so it can be restored after the rebuild. If the list shrank,
        ' for example from index 5 down to 4 items, it falls back to 0.
        SelIndex = lstDistributionList.SelectedIndex

        lstDistributionList.Items.Clear()
        lstDistributionList.Items.Add("Show All Contacts")
        For i = 0 To dvDL.Count - 1
            lstDistributionList.Items.Add(dvDL(i).Item("Name"))
        Next

        Dim AddToMenu As ToolStripMenuItem = Me.AddToToolStripMenuItem
        Dim MoveToMenu As ToolStripMenuItem = Me.MoveToToolStripMenuItem

        AddToMenu.DropDownItems.Clear()
        MoveToMenu.DropDownItems.Clear()

        For i = 0 To dvDL.Count - 1

            ' Each list gets two separate menu items, because a ToolStripItem can belong to only
            ' one drop-down. The Tag stores the list Id, which the click handlers pass to AddToDL
            ' or MoveToDL.
            xItem = New ToolStripMenuItem(CStr(dvDL(i)("Name")))
            xItem.Tag = CInt(dvDL(i)("ID"))
            AddToMenu.DropDownItems.Add(xItem)
            AddHandler xItem.Click, AddressOf AddToDLMenuItem_Click

            xItem = New ToolStripMenuItem(CStr(dvDL(i)("Name")))
            xItem.Tag = CInt(dvDL(i)("ID"))
            MoveToMenu.DropDownItems.Add(xItem)
            AddHandler xItem.Click, AddressOf MoveToDLMenuItem_Click

        Next
        ' The flag is cleared before the index is restored, so restoring a changed index reloads
        ' the contacts.
        IsDLPopulating = False
        If SelIndex < lstDistributionList.Items.Count Then
            lstDistributionList.SelectedIndex = SelIndex
        Else
            lstDistributionList.SelectedIndex = 0
        End If
        PopulationDateDL = Now
    End Sub

    Private Sub lstDistributionList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDistributionList.SelectedIndexChanged
        If IsDLPopulating = True Then
            Exit Sub
        End If
        PopulateContacts()
    End Sub

    Private Sub btnListOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListOptions.Click
        Dim btn As Button = sender
        Me.cmnListOptions.Show(btn, New Point(0, btn.Height))
    End Sub

    Public Sub PopulateContacts()
        If dtContacts IsNot Nothing Then
            ' The previous table is disposed before it is replaced on every reload.
            dtContacts.Dispose()
        End If
        ' An index of -1 or 0 loads all contacts and forces the list back to entry 0.
        If lstDistributionList.SelectedIndex <= 0 Then
            dtContacts = Contact.GetAll()
            lstDistributionList.SelectedIndex = 0
        Else
            dtContacts = Contact.GetByDistributionList(CurrentDLId)
        End If
        ' The grid binds to DefaultView so that the RowFilter set in txtSearch_TextChanged applies
        ' directly to the displayed rows.
        Me.gvContacts.DataSource = dtContacts.DefaultView
        ' Search text typed earlier filters the new view too.
        If txtSearch.Text <> "" Then txtSearch_TextChanged(txtSearch, EventArgs.Empty)
        PopulationDateContacts = Now
        ' The count passed is the full table's row count, not the number of rows left by a search
        ' filter.
        UIManager.MDIForm.ShowItemCount(dtContacts.Rows.Count, 0)
    End Sub

    Public Sub CheckForUpdates()
        ' Distribution-list changes take priority. The contact check is skipped and waits until
        ' the next call.
        If DistributionList.LastDateUpdated > PopulationDateDL Then
            PopulateDL()
            Exit Sub
        End If
        If Contact.LastDateUpdated > PopulationDateContacts Then
            PopulateContacts()
        End If
    End Sub

    Public Sub EditContact()
        Dim c As frmContact
        If gvContacts.SelectedRows.Count > 0 Then
            c = frmContact.ShowMe()
            If c Is Nothing Then Exit Sub
            ' Cells(0) of the first selected row is taken as the contact Id.
            c.EditContact(gvContacts.SelectedRows(0).Cells(0).Value)
        End If
    End Sub
    Public Sub AddContact()
        Dim c As frmContact
        c = frmContact.ShowMe()
        If c Is Nothing Then Exit Sub
        c.NewContact(CurrentDLId)

    End Sub
    Public Sub DeleteContact()
        Dim IDs As String = ControlHelper.GetIDs(Me.gvContacts, True)
        ' An empty ID string means no rows were selected.
        If IDs.Length > 0 Then
            If MessageBox.Show(String.Format("You are about to delete {0} Contacts. Continue?", gvContacts.SelectedRows.Count), "Delete Contacts", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Contact.Delete(IDs)
                ' CheckForUpdates reloads the grid only if Contact.LastDateUpdated has moved past
                ' PopulationDateContacts.
                CheckForUpdates()
                App.ShowSuccess("Contacts were deleted successfully.")
            Else
                App.ShowInfo("Delete Contact Cancelled.")
            End If
        Else
            MessageBox.Show("No Contacts selected to delete.", "Delete Contacts", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' The words "active" and "not active", in any case, filter on IsActive. Any other text
        ' becomes a LIKE match across five columns.
        If txtSearch.Text.ToLower = "active" Then
            dtContacts.DefaultView.RowFilter = "IsActive = True"
        ElseIf txtSearch.Text.ToLower = "not active" Then
            dtContacts.DefaultView.RowFilter = "IsActive = False"
        Else
            ' For example, typing o'b gives FirstName like '%o''b%' and so on for each column.
            dtContacts.DefaultView.RowFilter = String.Format("FirstName like '%{0}%' or LastName like '%{0}%' or Mobile like '%{0}%'  or Email like '%{0}%' or City like '%{0}%'", EscapeFilterText(txtSearch.Text))
        End If
    End Sub

    ''' <summary>
    ''' Wraps [, ], * and % in brackets so the DataView filter treats them as literal characters,
    ''' and doubles single quotes so they close no string. For example, 50% becomes 50[%], and it's
    ''' becomes it''s.
    ''' </summary>
    Friend Shared Function EscapeFilterText(ByVal Value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In Value
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        AddContact()
    End Sub

    Private Sub gvContacts_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles gvContacts.CellFormatting

    End Sub

    Private Sub gvContacts_RowPrePaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles gvContacts.RowPrePaint
        Dim rv As DataRowView
        If e.RowIndex >= 0 Then
            rv = gvContacts.Rows(e.RowIndex).DataBoundItem
            ' A null or True IsActive keeps the default style; a False value paints the row gray.
            If IsDBNull(rv("IsActive")) OrElse Convert.ToBoolean(rv("IsActive")) = True Then

            Else
                gvContacts.Rows(e.RowIndex).DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#cccccc")
            End If

        End If
    End Sub

    Private Sub gvContacts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvContacts.KeyDown
        Dim FileName As String
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            EditContact()
        ElseIf e.KeyCode = Keys.V And e.Control Then
            If Clipboard.ContainsFileDropList Then
                FileName = Clipboard.GetFileDropList.Item(0).ToLower
                DataImporter.ImportContactsFromFile(FileName, Me.CurrentDLId)
            End If
        End If
    End Sub

    Private Sub gvContacts_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvContacts.MouseDoubleClick
        EditContact()
    End Sub


    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        EditContact()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteContact()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        AddContact()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Public Sub MoveToDL(ByVal dlid As Integer)
        ' The list name is looked up by Id in the underlying table, only to be shown in the
        ' success message.
        Dim MoveDLName As String = dvDL.Table.Select("Id=" & dlid)(0)("Name")
        Dim IDs As String = ControlHelper.GetIDs(Me.gvContacts, True)
        ' The count is taken before PopulateContacts rebinds the grid and resets the selection.
        Dim Count As Integer = gvContacts.SelectedRows.Count
        If Count > 0 Then
            DistributionList.MoveContactsTo(IDs, dlid)
            PopulateContacts()
            App.ShowSuccess(String.Format("{0} Contacts moved to {1}", Count, MoveDLName))
        Else
            'Do Nothing
        End If
    End Sub
    Public Sub AddToDL(ByVal dlid As Integer)
        Dim AddDLName As String = dvDL.Table.Select("Id=" & dlid)(0)("Name")
        Dim IDs As String = ControlHelper.GetIDs(Me.gvContacts, True)
        Dim Count As Integer = gvContacts.SelectedRows.Count
        If Count > 0 Then
            DistributionList.AddContactsTo(IDs, dlid)
            PopulateContacts()
            App.ShowSuccess(String.Format("{0} Contacts Added to {1}", Count, AddDLName))
        Else
            'Do Nothing
        End If
    End Sub
    Public Sub RemoveFromDL()
        ' Entry 0 is the all-contacts view, not a real list, so there is no list to remove from.
        If lstDistributionList.SelectedIndex = 0 Then
            MessageBox.Show("Contacts can not be removed from this List", "Remove From List", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If gvContacts.SelectedRows.Count > 0 Then
            Dim IDs As String = ControlHelper.GetIDs(Me.gvContacts, True)
            ' Uses the same minus-one offset as CurrentDLId.
            Dim DLID As Integer = dvDL(lstDistributionList.SelectedIndex - 1).Item("Id")
            Dim Count As Integer = gvContacts.SelectedRows.Count
            DistributionList.RemoveContactsFrom(IDs, DLID)
            PopulateContacts()
            App.ShowSuccess(String.Format("{0} Contacts removed from {1}", Count, lstDistributionList.SelectedItem.ToString))
        End If
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        RemoveFromDL()

    End Sub

    Private Sub AddToDLMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xItem As ToolStripMenuItem = sender
        AddToDL(xItem.Tag)
    End Sub
    Private Sub MoveToDLMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xItem As ToolStripMenuItem = sender
        MoveToDL(xItem.Tag)
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        Dim btn As Button = sender
        Me.cmnContacts.Show(btn, New Point(0, btn.Height))
    End Sub


    Private Sub ManageListsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageListsToolStripMenuItem.Click
        SMSFrenzy.frmDistributionLists.ShowMeModal()
    End Sub
    ''' <summary>
    ''' When ToAll is False, only the selected rows become receivers. When it is True, every row
    ''' currently in the grid does, and that set is narrowed by any active search filter. Cells 0, 1
    ''' and 3 are read as Id, name and mobile.
    ''' </summary>
    Public Sub SendSMS(ByVal ToAll As Boolean)
        If ToAll = False Then
            If gvContacts.SelectedRows.Count > 0 Then
                Dim frm As frmComposeSMS
                frm = frmComposeSMS.ShowMe()
                ' ShowMe may return Nothing, in which case no receivers are added.
                If frm Is Nothing Then Exit Sub
                Dim i As Integer
                Dim ID As Integer
                Dim ContactName As String
                Dim Mobile As String
                For i = 0 To Me.gvContacts.SelectedRows.Count - 1
                    ID = gvContacts.SelectedRows.Item(i).Cells(0).Value
                    ContactName = gvContacts.SelectedRows.Item(i).Cells(1).Value
                    Mobile = gvContacts.SelectedRows.Item(i).Cells(3).Value
                    frm.AddReceiver(ID, ContactName, Mobile)
                Next
            Else
                MessageBox.Show("No Contacts selected")
            End If
        Else
            Dim frm As frmComposeSMS
            frm = frmComposeSMS.ShowMe()
            If frm Is Nothing Then Exit Sub
            Dim i As Integer
            Dim ID As Integer
            Dim ContactName As String
            Dim Mobile As String
            For i = 0 To Me.gvContacts.Rows.Count - 1
                ID = gvContacts.Rows.Item(i).Cells(0).Value
                ContactName = gvContacts.Rows.Item(i).Cells(1).Value
                Mobile = gvContacts.Rows.Item(i).Cells(3).Value
                frm.AddReceiver(ID, ContactName, Mobile)
            Next
        End If
    End Sub

    Private Sub SendSMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendSMSToolStripMenuItem.Click
        SendSMS(False)
    End Sub

    Private Sub btnSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSMS.Click
        SendSMS(False)

    End Sub
    Private Sub btnSendSMSToAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSMSToAll.Click
        SendSMS(True)
    End Sub

    Private Sub btnSendSMSToList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSMSToList.Click
        ' Adds the selected list as a single receiver: its Id, its name, an empty mobile, and True
        ' as the fourth argument.
        If lstDistributionList.SelectedIndex > 0 Then
            Dim frm As frmComposeSMS
            frm = frmComposeSMS.ShowMe()
            If frm Is Nothing Then Exit Sub
            Dim R As DataRowView = dvDL(lstDistributionList.SelectedIndex - 1)
            frm.AddReceiver(R("Id"), R("Name"), String.Empty, True)
        End If
    End Sub

    Public Shared Function ShowMe() As frmContactList
        Dim frm As frmContactList
        ' The form instance comes from UIManager by its type name.
        frm = UIManager.ShowFormWithPanelSingle("frmContactList")
        Return frm
    End Function

    Private Sub frmContactList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form comes to the front, it reloads anything changed elsewhere since the
        ' last load.
        Me.CheckForUpdates()
    End Sub

    Private Sub gvContacts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvContacts.SelectionChanged
        ' The status bar shows the total row count and the selected row count.
        UIManager.MDIForm.ShowItemCount(Me.dtContacts.Rows.Count, gvContacts.SelectedRows.Count)
    End Sub

    Private Sub gvContacts_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvContacts.DragEnter
        ' Copy is accepted for any dragged data. DragDrop then acts only when file names are
        ' present.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub gvContacts_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvContacts.DragDrop
        ' GetData returns Nothing when the drop has no file list. Only the first dropped file is
        ' imported, into the current list, or with Id 0 for "Show All Contacts".
        Dim fileNames() As String = e.Data.GetData(DataFormats.FileDrop, True)
        If fileNames IsNot Nothing Then
            DataImporter.ImportContactsFromFile(fileNames(0), Me.CurrentDLId)
        End If

    End Sub
End Class
