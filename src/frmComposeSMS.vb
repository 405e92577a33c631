' Lets the user write an SMS, gather recipients and save the message as new drafts or outbox
' entries, or rewrite the text of existing draft or outbox records. Recipients live in the
' in-memory table dtReceivers, which is bound to lstReceivers and filled from typed or pasted
' mobiles, the address book and distribution lists. The sender, template, auto text and list menus
' are built from shared in-memory tables, and each build records the time it ran. When the form is
' activated, a menu is rebuilt if its table has been updated since then. Each edit of the text
' recomputes the encoding that every save passes on.
Imports System.Data.OleDb
Public Class frmComposeSMS
    ''' <summary>
    ''' Each of these four stamps is set to Now at the end of its Populate method; CheckForUpdates
    ''' rebuilds a menu only when the matching table's LastDateUpdated is later than its stamp.
    ''' </summary>
    Private PopulationDateSP As DateTime
    Private PopulationDateDL As DateTime
    Private PopulationDateTemplates As DateTime
    Private PopulationDateAutoText As DateTime
    ''' <summary>
    ''' Unfiltered view over the distribution lists; view row i matches lstDL item i + 1, because
    ''' item 0 is the placeholder entry.
    ''' </summary>
    Private dvDL As DataView
    Private IsDLPopulating As Boolean
    Private dvSenders As DataView
    ''' <summary>
    ''' For list rows, ContactId holds the distribution list Id and Mobile is empty; rows are built
    ''' by AddReceiver.
    ''' </summary>
    Private dtReceivers As New DataTable 'Name, Mobile, ContactId, IsList, ExistingID
    ''' <summary>
    ''' Set by CheckSMSText from the current text and passed unchanged to every save, so it reflects
    ''' the text as of the last CheckSMSText call.
    ''' </summary>
    Private SMSEncoding As Short
    ''' <summary>
    ''' IsDraft and IsOutbox are set by EditDrafts and EditOutbox and cleared by ResetForm; they
    ''' decide what btnSaveDraft does, and IDs holds the records those modes rewrite.
    ''' </summary>
    Private IsDraft As Boolean
    Private IsOutbox As Boolean
    Private IDs As List(Of Integer)
    ''' <summary>
    ''' Order matters here: the receivers table gets its columns before it is bound, and
    ''' CheckSMSText runs once so the counters and SMSEncoding have values before any typing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        PopulateAutoText()
        PopulateTemplates()
        DesignReceiversTable()
        PopulateSenders()
        CheckSMSText()
        PopulateDL()
    End Sub
    
    ''' <summary>
    ''' Rebuilds the list dropdown with a placeholder at index 0 followed by one entry per list,
    ''' then selects the placeholder so the rebuild itself inserts no list.
    ''' </summary>
    Public Sub PopulateDL()
        dvDL = New DataView(DistributionList.AllItemsInMemory)

        Me.IsDLPopulating = True
        Me.lstDL.Items.Clear()
        Me.lstDL.Items.Add("Insert a List")
        For i As Integer = 0 To Me.dvDL.Count - 1
            Me.lstDL.Items.Add(Me.dvDL.Item(i).Item("Name"))
        Next
        Me.IsDLPopulating = False
        Me.lstDL.SelectedIndex = 0

        PopulationDateDL = Now
    End Sub    
    ''' <summary>
    ''' Choosing a list adds it as one receiver row and then jumps back to the placeholder. That
    ''' reset fires this handler again, which does nothing at index 0, and it lets the same list be
    ''' chosen again. For example, item 3 maps to view row 2.
    ''' </summary>
    Private Sub lstDL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDL.SelectedIndexChanged
        If Me.lstDL.SelectedIndex > 0 Then
            Dim drv As DataRowView = Me.dvDL(Me.lstDL.SelectedIndex - 1)

            AddReceiver(CInt(drv.Item("Id")), CStr(drv.Item("Name")), "", True)
            Me.lstDL.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the sender combo from profiles of type 1 or 3, labelled as SenderId(Name) with GSM or
    ''' HTTP, and selects the first entry when there is one.
    ''' </summary>
    Public Sub PopulateSenders()
        Me.dvSenders = New DataView(SenderProfiles.AllItemsInMemory)
        ' The view holds only the listed types, so the combo index is also the view index.
        Me.dvSenders.RowFilter = "Type = 1 OR Type = 3"
        Me.lstSenders.Items.Clear()
        For i As Integer = 0 To Me.dvSenders.Count - 1
            Dim row As DataRow = Me.dvSenders(i).Row
            If row.Item("Type") = 1 Then
                Me.lstSenders.Items.Add(String.Format("{0}({1}) - GSM", row.Item("SenderId"), row.Item("Name")))
            ElseIf row.Item("Type") = 3 Then
                Me.lstSenders.Items.Add(String.Format("{0}({1}) - HTTP", row.Item("SenderId"), row.Item("Name")))
            End If
        Next
        If Me.lstSenders.Items.Count > 0 Then Me.lstSenders.SelectedIndex = 0
        PopulationDateSP = Now
    End Sub
    ''' <summary>
    ''' Clears and redefines the receivers schema, then rebinds; AddReceiver, the save methods and
    ''' the duplicate remover read these column names.
    ''' </summary>
    Public Sub DesignReceiversTable()
        Me.dtReceivers.Columns.Clear()
        Me.dtReceivers.Rows.Clear()

        Me.dtReceivers.Columns.Add("Name", GetType(String))
        Me.dtReceivers.Columns.Add("Mobile", GetType(String))
        Me.dtReceivers.Columns.Add("ContactId", GetType(Integer))
        Me.dtReceivers.Columns.Add("IsList", GetType(Boolean))
        Me.dtReceivers.Columns.Add("ExistingID", GetType(Integer))

        BindReceivers()
    End Sub
    ''' <summary>
    ''' Also called to reattach the list box after bulk work that unbinds it; each item shows the
    ''' composed Name, and its value is ContactId.
    ''' </summary>
    Public Sub BindReceivers()

        Me.lstReceivers.DataSource = Me.dtReceivers
        Me.lstReceivers.DisplayMember = "Name"
        Me.lstReceivers.ValueMember = "ContactId"
    End Sub
    ''' <summary>
    ''' Text containing any comma is split on commas, otherwise on carriage returns. Each piece
    ''' loses line feeds and spaces and goes to AddReceiver, which drops anything not numeric. For
    ''' example, "123, 456" adds 123 and 456.
    ''' </summary>
    Public Sub PasteContacts()
        If Clipboard.ContainsText(TextDataFormat.Text) Then
            Dim txt As String = Clipboard.GetText(TextDataFormat.Text)
            If txt.Contains(",") Then
                Dim MobileArr() As String = Clipboard.GetText(TextDataFormat.Text).Split(New Char() {","}, StringSplitOptions.RemoveEmptyEntries)
                Dim Mobile As String
                For x As Integer = 0 To MobileArr.Length - 1
                    Mobile = MobileArr(x).Replace(vbLf, "").Replace(" ", "")
                    If Mobile <> "" Then AddReceiver(0, "", Mobile)
                Next
            Else
                Dim MobileArr() As String = txt.Split(New Char() {vbCr}, StringSplitOptions.RemoveEmptyEntries)
                Dim Mobile As String
                For x As Integer = 0 To MobileArr.Length - 1
                    Mobile = MobileArr(x).Replace(vbLf, "").Replace(" ", "")
                    If Mobile <> "" Then AddReceiver(0, "", Mobile)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shortcut for a single contact or a bare mobile, never a list.
    ''' </summary>
    Friend Sub AddReceiver(ByVal ContactId As Integer, ByVal Name As String, ByVal Mobile As String)
        AddReceiver(ContactId, Name, Mobile, False)
    End Sub

    ''' <summary>
    ''' Double-click opens the address book only while no receivers are listed.
    ''' </summary>
    Private Sub lstReceivers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstReceivers.DoubleClick
        If Me.lstReceivers.Items.Count = 0 Then frmAddressBook.ShowMe(Me)
    End Sub
    Private Sub lstReceivers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstReceivers.KeyDown
        ' Ctrl+V pastes mobiles from the clipboard, and Delete removes the selected rows.
        If e.Control And (e.KeyCode = Keys.V) Then
            PasteContacts()
        ElseIf (e.KeyCode = Keys.Delete) Then
            RemoveSelectedReceivers()
        End If
    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        PasteContacts()
    End Sub

    ''' <summary>
    ''' Non-list entries must pass IsNumeric or they are silently dropped, so a leading plus passes
    ''' but letters do not. Lists skip the check because they carry no mobile.
    ''' </summary>
    Friend Sub AddReceiver(ByVal ContactId As Integer, ByVal Name As String, ByVal Mobile As String, ByVal IsList As Boolean)
        If Not IsList AndAlso Not IsNumeric(Mobile) Then
            Exit Sub
        End If
        Dim row As DataRow = dtReceivers.NewRow()
        row.Item("ContactId") = ContactId
        row.Item("IsList") = IsList
        If IsList Then
            row.Item("Name") = "List: " & Name
            ' A template whose Title matches the list name is loaded into the message, replacing
            ' any text. Quotes are doubled so the name stays a valid filter literal, and with no
            ' wildcards the LIKE must match the whole title.
            Dim dr() As DataRow = Templates.AllItemsInMemory.Select(String.Format("Title like '{0}'", Name.Replace("'", "''")))
            If dr.Length > 0 Then Me.txtSMS.Text = CStr(dr(0).Item("Body"))
        Else
            ' Display name is the bare mobile when no name is given, otherwise "Name (mobile)".
            If Name = "" Then
                row.Item("Name") = Mobile
            Else
                row.Item("Name") = String.Format("{0} ({1})", Name, Mobile)
            End If
        End If
        row.Item("Mobile") = Mobile
        dtReceivers.Rows.Add(row)

        ' Counts every row, so a list counts as one contact.
        Me.lblReceiverCount.Text = String.Format("{0} Contacts", dtReceivers.Rows.Count)
    End Sub
    ''' <summary>
    ''' Unbinds the list box during the loop so it does not refresh for each added row, reports
    ''' progress per entry, then rebinds.
    ''' </summary>
    Public Sub AddMobiles(ByVal MobileList As String)
        Dim MobileArr() As String = MobileList.Split(New Char() {","}, StringSplitOptions.RemoveEmptyEntries)

        Me.lstReceivers.DataSource = Nothing
        For x As Integer = 0 To MobileArr.Length - 1
            AddReceiver(0, "", MobileArr(x))
            UIManager.ShowProgress(x + 1, MobileArr.Length, "Adding Mobiles")
        Next
        BindReceivers()
    End Sub
    Private Sub txtMobiles_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobiles.KeyPress
        ' Enter (13) submits the box through AddMobiles. Digits 48-57, '+' (43), ',' (44) and
        ' backspace (8) pass through. Other control keys are left alone, and any other key is
        ' swallowed by setting Handled.
        Dim Ascii As Int32 = Asc(e.KeyChar)
        If Ascii = 13 Then
            AddMobiles(txtMobiles.Text)
            txtMobiles.Text = String.Empty
            txtMobiles.Focus()
        ElseIf (Ascii >= 48 And Ascii <= 57) OrElse (Ascii <= 44 And Ascii >= 43) OrElse Ascii = 8 Then
        Else
            If Char.IsControl(e.KeyChar) Then
                Exit Sub
            End If

            e.Handled = True
        End If
    End Sub
    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactOptions.Click
        Dim b As Button = sender

        Me.cmnContactOptions.Show(b, New Point(0, b.Height))
    End Sub
    ''' <summary>
    ''' Rows are collected first because removing them while walking SelectedIndices would change
    ''' that collection.
    ''' </summary>
    Public Sub RemoveSelectedReceivers()
        If Me.lstReceivers.Items.Count = 0 Then Exit Sub
        Dim selected As New List(Of DataRow)
        For Each i As Integer In Me.lstReceivers.SelectedIndices
            selected.Add(CType(Me.lstReceivers.Items(i), DataRowView).Row)
        Next
        For Each row As DataRow In selected
            Me.dtReceivers.Rows.Remove(row)
        Next
    End Sub
    Private Sub RemoveSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelectedToolStripMenuItem.Click
        RemoveSelectedReceivers()
    End Sub
    Private Sub ClearListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearListToolStripMenuItem.Click
        Me.dtReceivers.Rows.Clear()
    End Sub
    Private Sub RemoveDuplicatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveDuplicatesToolStripMenuItem.Click
        If dtReceivers.Rows.Count > 0 Then
            Dim RowCount As Integer = 0
            Dim Mobile As String
            Dim DupCount As Integer
            Dim i As Integer

            ' Unbinding stops the list box from redrawing on each RemoveAt; Finally rebinds it
            ' even after an error.
            Me.lstReceivers.DataSource = Nothing

            UIManager.ShowProgress(0, dtReceivers.Rows.Count, "Removing duplicates")
            Try
                ' Walks from the last row down and removes every earlier row with the same mobile,
                ' so the last occurrence survives. Removing k earlier rows shifts the current row
                ' down by k, so i drops by k + 1 (DupCount). For example, with A, B, A, i = 2
                ' removes row 0, DupCount = 2, i becomes 0 and the loop ends, leaving B, A. List
                ' rows all have an empty Mobile, so only one of them is kept.
                i = dtReceivers.Rows.Count - 1
                While (i > 0)
                    Mobile = CStr(dtReceivers.Rows(i).Item("Mobile"))
                    DupCount = 1

                    For ii As Integer = (i - 1) To 0 Step -1
                        If Mobile = dtReceivers.Rows(ii).Item("Mobile") Then
                            dtReceivers.Rows.RemoveAt(ii)
                            DupCount += 1
                        End If
                    Next

                    i -= DupCount
                    RowCount += DupCount

                    UIManager.ShowProgress(RowCount, dtReceivers.Rows.Count, "Removing duplicates")
                    ' Keeps the window responsive so the progress display repaints.
                    Application.DoEvents()
                End While
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                BindReceivers()
                UIManager.ShowProgress(dtReceivers.Rows.Count, dtReceivers.Rows.Count, "Removing duplicates")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fragments assume 160 characters each whatever the encoding: 161 characters shows 2 SMS and
    ''' empty text shows 0. The encoding comes from the widest character. Any code above 255 gives
    ''' UCS-2, otherwise any above 127 gives 8-bit, otherwise 7-bit GSM; for example, one é (233)
    ''' makes the text 8-bit.
    ''' </summary>
    Public Sub CheckSMSText()
        Me.lblCharCount.Text = String.Format("{0} Characters", Me.txtSMS.Text.Length.ToString())
        Me.lblSMSFragments.Text = String.Format("{0} SMS", Math.Ceiling(Me.txtSMS.Text.Length / 160).ToString())
        Dim S As String = ""
        'UCS-2
        For x As Integer = 0 To Me.txtSMS.Text.Length - 1
            If AscW(Me.txtSMS.Text.Chars(x)) > 255 Then
                S = "Unicode"
                SMSEncoding = Database.SMSEncoding.UCS2
                Exit For
            End If
        Next
        '8-bit
        If S = "" Then
            For x As Integer = 0 To Me.txtSMS.Text.Length - 1
                If AscW(Me.txtSMS.Text.Chars(x)) > 127 Then
                    S = "8-Bit(Octet)"
                    SMSEncoding = Database.SMSEncoding.Octet
                    Exit For
                End If
            Next
        End If
        '7-bit
        If S = "" Then
            S = "7-Bit(GSM)"
            SMSEncoding = Database.SMSEncoding.GSM
        End If
        Me.lblEncoding.Text = S & " Encoding"
    End Sub
    Private Sub txtSMS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSMS.KeyDown
        ' Ctrl+V with files on the clipboard replaces the message with the first file's text
        ' instead of pasting. A read error is shown, and the key is still consumed; plain text
        ' pastes normally.
        If ((e.KeyCode = Keys.V) And (e.Control = True)) Then
            If Clipboard.ContainsFileDropList Then
                Dim tmp As String = Clipboard.GetFileDropList.Item(0)
                Try
                    Me.txtSMS.Text = System.IO.File.ReadAllText(tmp)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub txtSMS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMS.TextChanged
        CheckSMSText()
    End Sub
    ''' <summary>
    ''' Rebuilds the auto text menu. The three designer category items are re-added first, then
    ''' fixed Attention, Closing and Salutation submenus, then each stored row under its category.
    ''' </summary>
    Public Sub PopulateAutoText()
        With Me.cmnAutoText
            .Items.Clear()
            .Items.Add(Me.ContactsToolStripMenuItem)
            .Items.Add(Me.SystemToolStripMenuItem)
            .Items.Add(Me.UserToolStripMenuItem)

            Dim tsbItem As ToolStripMenuItem
            Dim dt As DataTable
            tsbItem = New ToolStripMenuItem("Attention Line")
            .Items.Add(tsbItem)

            AddAUItem("Attention:", tsbItem)
            AddAUItem("ATTN:", tsbItem)

            tsbItem = New ToolStripMenuItem("Closing")
            .Items.Add(tsbItem)

            AddAUItem("Best regards,", tsbItem)
            AddAUItem("Best wishes,", tsbItem)
            AddAUItem("Cordially,", tsbItem)
            AddAUItem("Love,", tsbItem)
            AddAUItem("Regards,", tsbItem)
            AddAUItem("Respectfully yours,", tsbItem)
            AddAUItem("Respectfully,", tsbItem)
            AddAUItem("Sincerely yours,", tsbItem)
            AddAUItem("Sincerely,", tsbItem)
            AddAUItem("Take care,", tsbItem)
            AddAUItem("Thank you,", tsbItem)
            AddAUItem("Thanks,", tsbItem)
            AddAUItem("Yours truly,", tsbItem)

            tsbItem = New ToolStripMenuItem("Salutation")
            .Items.Add(tsbItem)

            AddAUItem("Dear Madam or Sir:", tsbItem)
            AddAUItem("Dear Madam:", tsbItem)
            AddAUItem("Dear Mom and Dad,", tsbItem)
            AddAUItem("Dear Mother and Father,", tsbItem)
            AddAUItem("Dear Sir or Madam:", tsbItem)
            AddAUItem("Dear Sir:", tsbItem)
            AddAUItem("Ladies and Gentlemen:", tsbItem)

            ' The category submenus are emptied here because Items.Clear above only detached them
            ' from the menu and left their children in place.
            dt = AutoText.AllItemsInMemory
            Me.ContactsToolStripMenuItem.DropDownItems.Clear()
            Me.SystemToolStripMenuItem.DropDownItems.Clear()
            Me.UserToolStripMenuItem.DropDownItems.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                AddAutoTextToMenu(dt.Rows(i))
            Next
            PopulationDateAutoText = Now
        End With
    End Sub
    ''' <summary>
    ''' Fixed items carry no Tag, so the click handler inserts their caption.
    ''' </summary>
    Public Sub AddAUItem(ByVal txt As String, ByVal vParent As ToolStripMenuItem)
        vParent.DropDownItems.Add(New ToolStripMenuItem(txt, Nothing, New EventHandler(AddressOf Me.tsbSetAutoText_Click)))
    End Sub
    ''' <summary>
    ''' Inserts at the caret, replacing any selection, using the Tag (stored RawData) when it is set
    ''' and the caption otherwise.
    ''' </summary>
    Private Sub tsbSetAutoText_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tsb As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        If tsb.Tag Is Nothing Then
            Me.txtSMS.SelectedText = tsb.Text
        Else
            Me.txtSMS.SelectedText = CStr(tsb.Tag)
        End If
    End Sub
    ''' <summary>
    ''' Rows whose AutoTextType is not Contact, System or User get no menu item.
    ''' </summary>
    Private Sub AddAutoTextToMenu(ByVal t As DataRow)
        Dim tsb As New ToolStripMenuItem
        tsb.Text = CStr(t.Item("Title"))
        tsb.Tag = t.Item("RawData")
        AddHandler tsb.Click, AddressOf Me.tsbSetAutoText_Click

        If t.Item("AutoTextType") = AutoTextType.Contact Then
            Me.ContactsToolStripMenuItem.DropDownItems.Add(tsb)
        ElseIf t.Item("AutoTextType") = AutoTextType.System Then
            Me.SystemToolStripMenuItem.DropDownItems.Add(tsb)
        ElseIf t.Item("AutoTextType") = AutoTextType.User Then
            Me.UserToolStripMenuItem.DropDownItems.Add(tsb)
        End If
    End Sub

    Private Sub btnInsertAutoText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsertAutoText.Click
        Dim b As Button = sender

        Me.cmnAutoText.Show(b, New Point(0, b.Height))
    End Sub
    ''' <summary>
    ''' One menu item per stored template, with its caption from Title and its body kept in Tag.
    ''' </summary>
    Public Sub PopulateTemplates()
        With Me.cmnTemplates
            .Items.Clear()

            Dim dt As DataTable = Templates.AllItemsInMemory
            Dim drT As DataRow
            For x As Integer = 0 To dt.Rows.Count - 1
                drT = dt.Rows(x)

                Dim tsb As New ToolStripMenuItem
                tsb.Text = CStr(drT.Item("Title"))
                tsb.Tag = drT.Item("Body")
                AddHandler tsb.Click, AddressOf Me.tsbSetTemplate_Click

                .Items.Add(tsb)
            Next
            PopulationDateTemplates = Now
        End With
    End Sub
    ''' <summary>
    ''' Unlike auto text, a template replaces the whole message, which also reruns CheckSMSText
    ''' through TextChanged; the text colour is reset to black.
    ''' </summary>
    Private Sub tsbSetTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tsb As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        If tsb.Tag Is Nothing Then
            Me.txtSMS.Text = tsb.Text
        Else
            Me.txtSMS.Text = CStr(tsb.Tag)
        End If
        Me.txtSMS.ForeColor = Color.Black
    End Sub
    Private Sub btnInsertTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsertTemplate.Click
        Dim b As Button = sender

        Me.cmnTemplates.Show(b, New Point(0, b.Height))
    End Sub
    ''' <summary>
    ''' Switches the form to rewriting existing drafts. ResetForm runs first so the mode flags set
    ''' after it survive. The sender list is locked, the send options and right panel are hidden,
    ''' and the count label comes from the ids because the receivers table stays empty.
    ''' </summary>
    Public Sub EditDrafts(ByVal vIds As List(Of Integer), ByVal SMS As String)
        ResetForm()
        Me.IsDraft = True
        Me.IDs = vIds

        Me.lstSenders.Enabled = False
        Me.txtSMS.Focus()
        Me.txtSMS.Text = SMS
        Me.btnOutbox.Visible = False
        Me.chkFlash.Visible = False
        Me.chkDelieryReport.Visible = False
        Me.pnlRight.Visible = False
        Me.btnSaveDraft.Text = "&Save"
        CheckSMSText()
        Me.lblReceiverCount.Text = vIds.Count & " Contacts"
    End Sub
    ''' <summary>
    ''' Same switch as EditDrafts but for outbox records; only the flag differs, and it routes Save
    ''' to SaveOutbox.
    ''' </summary>
    Public Sub EditOutbox(ByVal vIds As List(Of Integer), ByVal SMS As String)
        ResetForm()
        Me.IsOutbox = True
        Me.IDs = vIds

        Me.lstSenders.Enabled = False
        Me.txtSMS.Focus()
        Me.txtSMS.Text = SMS
        Me.btnSaveDraft.Text = "&Save"
        Me.btnOutbox.Visible = False
        Me.chkFlash.Visible = False
        Me.chkDelieryReport.Visible = False
        Me.pnlRight.Visible = False
        CheckSMSText()
        Me.lblReceiverCount.Text = vIds.Count & " Contacts"
    End Sub
    ''' <summary>
    ''' The edit modes rewrite the stored records and keep the form open; a new message closes the
    ''' form only when SaveNewDrafts reports success.
    ''' </summary>
    Private Sub btnSaveDraft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDraft.Click
        If Me.IsDraft Then
            SaveDrafts()
        ElseIf Me.IsOutbox Then
            SaveOutbox()
        Else
            If SaveNewDrafts() Then Me.Close()
        End If
    End Sub
    Private Sub btnOutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutbox.Click
        SaveNewOutbox()
    End Sub    
    ''' <summary>
    ''' Writes the current text and encoding to every id in IDs with one command, between
    ''' ActionStart and ActionDone, and Finally makes sure ActionDone also runs after an error. IDs
    ''' must have been set by EditDrafts, because ResetForm sets it to Nothing.
    ''' </summary>
    Public Sub SaveDrafts()
        Dim Total As Integer = IDs.Count
        UIManager.ShowProgress(0, Total, "Saving Drafts")

        Dim cmd As OleDbCommand = Database.GetCommand
        Try
            Database.ActionStart()

            For i As Integer = 0 To IDs.Count - 1
                ' The encoding value goes through CStr, so its number is passed as a string.
                Drafts.UpdateSMS(cmd, IDs(i), Me.txtSMS.Text, CStr(SMSEncoding))
                UIManager.ShowProgress(i + 1, Total, "Saving Drafts")
                Application.DoEvents()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Save SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Database.ActionDone()
        End Try
    End Sub
    ''' <summary>
    ''' Outbox version of SaveDrafts; IDs must come from EditOutbox.
    ''' </summary>
    Public Sub SaveOutbox()
        Dim Total As Integer = IDs.Count
        UIManager.ShowProgress(0, Total, "Saving")

        Dim cmd As OleDbCommand = Database.GetCommand
        Try
            Database.ActionStart()

            For i As Integer = 0 To IDs.Count - 1
                Outbox.UpdateSMS(cmd, IDs(i), Me.txtSMS.Text, CStr(SMSEncoding))
                UIManager.ShowProgress(i + 1, Total, "Saving")
                Application.DoEvents()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Save SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Database.ActionDone()
        End Try
    End Sub
    ''' <summary>
    ''' Checks in order that senders exist, that one is selected and that there is at least one
    ''' receiver; each failure shows a message and returns False. Otherwise it adds one draft per
    ''' receiver row.
    ''' </summary>
    Public Function SaveNewDrafts() As Boolean
        If lstSenders.Items.Count = 0 Then
            MessageBox.Show("Please, create Sender Profiles then Compose SMS", "Action Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        ElseIf lstSenders.SelectedIndex = -1 Then
            MessageBox.Show("Please, select Sender Profile then Save", "Action Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        ElseIf dtReceivers.Rows.Count = 0 Then
            MessageBox.Show("Please, add at least one recepient.", "Action Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            ' Because dvSenders is filtered to the same rows as the combo, the selected index
            ' picks the matching profile row.
            Dim row As DataRow = dvSenders(lstSenders.SelectedIndex).Row
            ' The validity period is fixed at 4 for every draft.
            Dim ValidityPeriod As Short = 4
            Dim Total As Integer = 0

            Total += dtReceivers.Rows.Count
            UIManager.ShowProgress(0, Total, "Saving Drafts")
            Dim cmd As OleDbCommand = Database.GetCommand
            Try
                Database.ActionStart()

                Dim rowR As DataRow
                For i As Integer = 0 To dtReceivers.Rows.Count - 1
                    rowR = dtReceivers.Rows(i)

                    ' Contact rows store their id and mobile. List rows store contact 0 and no
                    ' mobile, with the list Id in the argument after the delivery report flag, so
                    ' a list stays a single draft instead of being expanded.
                    If rowR.Item("IsList") = False Then
                        Drafts.Add(cmd, Me.txtSMS.Text, CInt(rowR.Item("ContactId")), CStr(row.Item("SenderId")), CStr(rowR.Item("Mobile")), chkFlash.Checked, ValidityPeriod, SMSEncoding, chkDelieryReport.Checked, 0, CInt(row.Item("ProfileId")))
                    Else
                        Drafts.Add(cmd, Me.txtSMS.Text, 0, CStr(row.Item("SenderId")), "", chkFlash.Checked, ValidityPeriod, SMSEncoding, chkDelieryReport.Checked, CInt(rowR.Item("ContactId")), CInt(row.Item("ProfileId")))
                    End If

                    UIManager.ShowProgress(i + 1, Total, "Saving Drafts")
                    Application.DoEvents()
                Next
                ' Returning inside Try still runs Finally, so the drafts table is reloaded and
                ' ActionDone is called before True reaches the caller; after an exception,
                ' execution falls through to Return False.
                Return True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Save SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Drafts.GetAll(cmd)
                Database.ActionDone()
            End Try
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs the same checks as SaveNewDrafts but expands lists first. Each list's contacts are
    ''' added as plain receivers and the list rows are deleted, so every outbox entry gets a mobile.
    ''' The expanded rows remain in dtReceivers afterwards.
    ''' </summary>
    Public Sub SaveNewOutbox()
        If lstSenders.Items.Count = 0 Then
            MessageBox.Show("Please, create Sender Profiles then Compose SMS", "Action Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf lstSenders.SelectedIndex = -1 Then
            MessageBox.Show("Please, select Sender Profile then Save", "Action Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf dtReceivers.Rows.Count = 0 Then
            MessageBox.Show("Please, add at least one recepient.", "Action Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim row As DataRow = dvSenders(lstSenders.SelectedIndex).Row
        Dim ProfileId As Integer = CInt(row.Item("ProfileID"))
        Dim ValidityPeriod As Short = 4
        Dim Total As Integer = 0

        Total += dtReceivers.Rows.Count

        UIManager.ShowProgress(0, Total, "Extracting Lists")
        Application.DoEvents()
        Dim foundRows() As DataRow = dtReceivers.Select("IsList=True")

        If foundRows.Length > 0 Then
            For i As Integer = 0 To foundRows.Length - 1
                Dim dtC As DataTable = Contact.GetByDistributionList(CInt(foundRows(i).Item("ContactId")))
                For x As Integer = 0 To dtC.Rows.Count - 1
                    Dim row2 As DataRow = dtC.Rows(x)
                    ' AddReceiver still filters here, so contacts whose Mobile is not numeric are
                    ' skipped.
                    AddReceiver(CInt(row2.Item("Id")), "", CStr(row2.Item("Mobile")))
                Next
            Next
            For i As Integer = foundRows.Length - 1 To 0 Step -1
                foundRows(i).Delete()
            Next
        End If

        UIManager.ShowProgress(0, Total, "Saving to Outbox")
        Application.DoEvents()

        Try
            Dim cmd As OleDbCommand = Database.GetCommand
            Database.ActionStart()

            Dim rowR As DataRow
            For i As Integer = 0 To dtReceivers.Rows.Count - 1
                rowR = dtReceivers.Rows(i)

                Outbox.Add(cmd, Me.txtSMS.Text, CInt(rowR.Item("ContactId")), CStr(row.Item("SenderId")), CStr(rowR.Item("Mobile")), chkFlash.Checked, ValidityPeriod, SMSEncoding, chkDelieryReport.Checked, CInt(row.Item("ProfileId")), Now)

                UIManager.ShowProgress(i + 1, Total, "Saving to Outbox")
                Application.DoEvents()
            Next
            ' There is no Finally here, so ActionDone is called on both the success and the error
            ' path.
            Database.ActionDone()
        Catch ex As Exception
            Database.ActionDone()

            MessageBox.Show(ex.Message, "Save SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The device connection for the chosen profile starts whenever the app is online, whether
        ' or not the save succeeded.
        If Not App.IsOffline Then DeviceConnections.Connect(True, ProfileId)
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnAddContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddContacts.Click
        frmAddressBook.ShowMe(Me)
    End Sub
    ''' <summary>
    ''' Clears the receivers, the mobile box and the message, then returns True.
    ''' </summary>
    Public Function CanClose() As Boolean
        Me.dtReceivers.Rows.Clear()
        Me.txtMobiles.Text = ""
        Me.txtSMS.Text = ""
        Return True
    End Function
    ''' <summary>
    ''' Gets the form instance from UIManager and clears it through CanClose before returning it.
    ''' </summary>
    Public Shared Function ShowMe() As frmComposeSMS
        Dim frm As frmComposeSMS = UIManager.ShowFormWithPanelSingle("frmComposeSMS")
        If frm.CanClose Then
            Return frm
        Else : Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Restores new-message mode: selects the first sender, empties the inputs, clears the flags,
    ''' sets IDs to Nothing and shows again the controls the edit modes hid.
    ''' </summary>
    Public Sub ResetForm()
        If lstSenders.Items.Count > 0 Then lstSenders.SelectedIndex = 0
        dtReceivers.Rows.Clear()
        txtSMS.Text = String.Empty
        txtMobiles.Text = String.Empty
        IsDraft = False
        IsOutbox = False
        Me.IDs = Nothing
        btnSaveDraft.Text = "Save as &Draft"
        btnOutbox.Visible = True
        chkFlash.Visible = True
        chkDelieryReport.Visible = True
        pnlRight.Visible = True
    End Sub

    ''' <summary>
    ''' Every activation checks whether any source table changed while the form was in the
    ''' background.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        CheckForUpdates()
    End Sub
    ''' <summary>
    ''' Each menu is rebuilt only if its source table changed after its last build; PopulateDL also
    ''' returns the list dropdown to its placeholder.
    ''' </summary>
    Public Sub CheckForUpdates()
        If SenderProfiles.LastDateUpdated > Me.PopulationDateSP Then PopulateSenders()
        If Templates.LastDateUpdated > Me.PopulationDateTemplates Then PopulateTemplates()
        If AutoText.LastDateUpdated > Me.PopulationDateAutoText Then PopulateAutoText()
        If DistributionList.LastDateUpdated > PopulationDateDL Then PopulateDL()
    End Sub

    ''' <summary>
    ''' Reuses the button handler so the menu item opens the address book the same way the button
    ''' does.
    ''' </summary>
    Private Sub AddContactsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddContactsToolStripMenuItem.Click
        btnAddContacts_Click(btnAddContacts, EventArgs.Empty)
    End Sub
End Class
