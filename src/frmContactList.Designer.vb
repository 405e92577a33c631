<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnSendSMSToAll = New System.Windows.Forms.Button
        Me.btnSendSMS = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSendSMSToList = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnListOptions = New System.Windows.Forms.Button
        Me.cmnListOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ManageListsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnContacts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SendSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtSearch = New SMSFrenzy.vTextBox
        Me.lstDistributionList = New SMSFrenzy.vDropDown
        Me.gvContacts = New SMSFrenzy.vDataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FirstName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LastName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mobile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.City = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.F1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.F2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.F3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.F4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.F5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlBottom.SuspendLayout()
        Me.cmnListOptions.SuspendLayout()
        Me.cmnContacts.SuspendLayout()
        CType(Me.gvContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(13, 9)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(116, 32)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Contact List- "
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnSendSMSToAll)
        Me.pnlBottom.Controls.Add(Me.btnSendSMS)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 399)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(694, 50)
        Me.pnlBottom.TabIndex = 14
        '
        'btnSendSMSToAll
        '
        Me.btnSendSMSToAll.Location = New System.Drawing.Point(121, 9)
        Me.btnSendSMSToAll.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSendSMSToAll.Name = "btnSendSMSToAll"
        Me.btnSendSMSToAll.Size = New System.Drawing.Size(100, 28)
        Me.btnSendSMSToAll.TabIndex = 1
        Me.btnSendSMSToAll.Text = "&Send SMS to All"
        Me.btnSendSMSToAll.UseVisualStyleBackColor = True
        '
        'btnSendSMS
        '
        Me.btnSendSMS.Location = New System.Drawing.Point(13, 9)
        Me.btnSendSMS.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSendSMS.Name = "btnSendSMS"
        Me.btnSendSMS.Size = New System.Drawing.Size(100, 28)
        Me.btnSendSMS.TabIndex = 0
        Me.btnSendSMS.Text = "&Send SMS"
        Me.btnSendSMS.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(581, 9)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSendSMSToList
        '
        Me.btnSendSMSToList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendSMSToList.Location = New System.Drawing.Point(581, 12)
        Me.btnSendSMSToList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSendSMSToList.Name = "btnSendSMSToList"
        Me.btnSendSMSToList.Size = New System.Drawing.Size(100, 28)
        Me.btnSendSMSToList.TabIndex = 2
        Me.btnSendSMSToList.Text = "&Send SMS to List"
        Me.btnSendSMSToList.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(443, 26)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select a List from above drop down to view contacts present in it." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To add, edit, delete Con" & _
            "tacts- Select Contacts from list and use buttons placed on right side. "
        '
        'btnOptions
        '
        Me.btnOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOptions.Location = New System.Drawing.Point(606, 83)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(75, 23)
        Me.btnOptions.TabIndex = 7
        Me.btnOptions.Text = "&Options..."
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(444, 83)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 5
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnListOptions
        '
        Me.btnListOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnListOptions.Location = New System.Drawing.Point(525, 83)
        Me.btnListOptions.Name = "btnListOptions"
        Me.btnListOptions.Size = New System.Drawing.Size(75, 23)
        Me.btnListOptions.TabIndex = 6
        Me.btnListOptions.Text = "&List..."
        Me.btnListOptions.UseVisualStyleBackColor = True
        '
        'cmnListOptions
        '
        Me.cmnListOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToToolStripMenuItem, Me.MoveToToolStripMenuItem, Me.RemoveToolStripMenuItem, Me.ToolStripMenuItem1, Me.ManageListsToolStripMenuItem})
        Me.cmnListOptions.Name = "cmnAddToList"
        Me.cmnListOptions.Size = New System.Drawing.Size(144, 98)
        '
        'AddToToolStripMenuItem
        '
        Me.AddToToolStripMenuItem.Name = "AddToToolStripMenuItem"
        Me.AddToToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.AddToToolStripMenuItem.Text = "&Add To"
        '
        'MoveToToolStripMenuItem
        '
        Me.MoveToToolStripMenuItem.Name = "MoveToToolStripMenuItem"
        Me.MoveToToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.MoveToToolStripMenuItem.Text = "&Move To"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.RemoveToolStripMenuItem.Text = "&Remove"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(140, 6)
        '
        'ManageListsToolStripMenuItem
        '
        Me.ManageListsToolStripMenuItem.Name = "ManageListsToolStripMenuItem"
        Me.ManageListsToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.ManageListsToolStripMenuItem.Text = "Manage &Lists"
        '
        'cmnContacts
        '
        Me.cmnContacts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendSMSToolStripMenuItem, Me.ToolStripMenuItem2, Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.NewToolStripMenuItem})
        Me.cmnContacts.Name = "cmnContacts"
        Me.cmnContacts.Size = New System.Drawing.Size(174, 98)
        '
        'SendSMSToolStripMenuItem
        '
        Me.SendSMSToolStripMenuItem.Name = "SendSMSToolStripMenuItem"
        Me.SendSMSToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SendSMSToolStripMenuItem.Text = "&Send SMS"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(170, 6)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.ShortcutKeyDisplayString = "Enter"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.AutoCompleteCustomSource.AddRange(New String() {"Active", "Not Active"})
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.Location = New System.Drawing.Point(17, 83)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(421, 20)
        Me.txtSearch.TabIndex = 4
        Me.txtSearch.WaterMarkText = "Enter Search criteria"
        '
        'lstDistributionList
        '
        Me.lstDistributionList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDistributionList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDistributionList.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDistributionList.FormattingEnabled = True
        Me.lstDistributionList.Items.AddRange(New Object() {"ONe", "two", "three"})
        Me.lstDistributionList.Location = New System.Drawing.Point(123, 9)
        Me.lstDistributionList.Name = "lstDistributionList"
        Me.lstDistributionList.Size = New System.Drawing.Size(451, 32)
        Me.lstDistributionList.TabIndex = 1
        Me.lstDistributionList.TextColor = System.Drawing.Color.Empty
        '
        'gvContacts
        '
        Me.gvContacts.AllowDrop = True
        Me.gvContacts.AllowUserToAddRows = False
        Me.gvContacts.AllowUserToDeleteRows = False
        Me.gvContacts.AllowUserToResizeRows = False
        Me.gvContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvContacts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gvContacts.BackgroundColor = System.Drawing.Color.White
        Me.gvContacts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvContacts.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvContacts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.FirstName, Me.LastName, Me.Mobile, Me.Email, Me.City, Me.F1, Me.F2, Me.F3, Me.F4, Me.F5, Me.Column1, Me.Column2, Me.Column3})
        Me.gvContacts.ContextMenuStrip = Me.cmnContacts
        Me.gvContacts.Location = New System.Drawing.Point(0, 112)
        Me.gvContacts.Name = "gvContacts"
        Me.gvContacts.RowHeadersVisible = False
        Me.gvContacts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvContacts.Size = New System.Drawing.Size(692, 289)
        Me.gvContacts.TabIndex = 8
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'FirstName
        '
        Me.FirstName.DataPropertyName = "FirstName"
        Me.FirstName.HeaderText = "First Name"
        Me.FirstName.Name = "FirstName"
        Me.FirstName.ReadOnly = True
        '
        'LastName
        '
        Me.LastName.DataPropertyName = "LastName"
        Me.LastName.HeaderText = "LastName"
        Me.LastName.Name = "LastName"
        Me.LastName.ReadOnly = True
        '
        'Mobile
        '
        Me.Mobile.DataPropertyName = "Mobile"
        Me.Mobile.HeaderText = "Mobile"
        Me.Mobile.Name = "Mobile"
        Me.Mobile.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        Me.Email.HeaderText = "Email"
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'City
        '
        Me.City.DataPropertyName = "City"
        Me.City.HeaderText = "City"
        Me.City.Name = "City"
        Me.City.ReadOnly = True
        '
        'F1
        '
        Me.F1.DataPropertyName = "F1"
        Me.F1.HeaderText = "F1"
        Me.F1.Name = "F1"
        Me.F1.ReadOnly = True
        Me.F1.Visible = False
        '
        'F2
        '
        Me.F2.DataPropertyName = "F2"
        Me.F2.HeaderText = "F2"
        Me.F2.Name = "F2"
        Me.F2.ReadOnly = True
        Me.F2.Visible = False
        '
        'F3
        '
        Me.F3.DataPropertyName = "F3"
        Me.F3.HeaderText = "F3"
        Me.F3.Name = "F3"
        Me.F3.ReadOnly = True
        Me.F3.Visible = False
        '
        'F4
        '
        Me.F4.DataPropertyName = "F4"
        Me.F4.HeaderText = "F4"
        Me.F4.Name = "F4"
        Me.F4.ReadOnly = True
        Me.F4.Visible = False
        '
        'F5
        '
        Me.F5.DataPropertyName = "F5"
        Me.F5.HeaderText = "F5"
        Me.F5.Name = "F5"
        Me.F5.ReadOnly = True
        Me.F5.Visible = False
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "BirthDate"
        Me.Column1.HeaderText = "BirthDate"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "AnniversaryDate"
        Me.Column2.HeaderText = "Anniversary Date"
        Me.Column2.Name = "Column2"
        Me.Column2.Visible = False
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "IsActive"
        Me.Column3.HeaderText = "IsActive"
        Me.Column3.Name = "Column3"
        Me.Column3.Visible = False
        '
        'frmContactList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 449)
        Me.Controls.Add(Me.btnSendSMSToList)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lstDistributionList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.btnListOptions)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.gvContacts)
        Me.Name = "frmContactList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Manage Contacts"
        Me.pnlBottom.ResumeLayout(False)
        Me.cmnListOptions.ResumeLayout(False)
        Me.cmnContacts.ResumeLayout(False)
        CType(Me.gvContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gvContacts As vDataGridView
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnListOptions As System.Windows.Forms.Button
    Friend WithEvents lstDistributionList As vDropDown
    Friend WithEvents cmnListOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnContacts As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SendSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSendSMS As System.Windows.Forms.Button
    Friend WithEvents AddToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ManageListsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearch As vTextBox
    Friend WithEvents btnSendSMSToAll As System.Windows.Forms.Button
    Friend WithEvents btnSendSMSToList As System.Windows.Forms.Button
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FirstName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mobile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents City As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
