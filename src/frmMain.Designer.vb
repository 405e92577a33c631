<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkOfflineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistributionListsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomFieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DashboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComposeSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DraftsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SentSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessagesSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SenderProfilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.status = New System.Windows.Forms.StatusStrip()
        Me.stbInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsdConnections = New System.Windows.Forms.ToolStripDropDownButton()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlLeftInner = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbnDashboard = New System.Windows.Forms.LinkLabel()
        Me.lbnCompose = New System.Windows.Forms.LinkLabel()
        Me.lbnContacts = New System.Windows.Forms.LinkLabel()
        Me.lbnDrafts = New System.Windows.Forms.LinkLabel()
        Me.lbnOutbox = New System.Windows.Forms.LinkLabel()
        Me.lbnSentSMS = New System.Windows.Forms.LinkLabel()
        Me.MainMenu.SuspendLayout()
        Me.status.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnlLeftInner.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ContactsToolStripMenuItem, Me.MessagesToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(1008, 24)
        Me.MainMenu.TabIndex = 0
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportDataToolStripMenuItem, Me.WorkOfflineToolStripMenuItem, Me.FileSeparator, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ImportDataToolStripMenuItem
        '
        Me.ImportDataToolStripMenuItem.Name = "ImportDataToolStripMenuItem"
        Me.ImportDataToolStripMenuItem.Text = "&Import Data..."
        '
        'WorkOfflineToolStripMenuItem
        '
        Me.WorkOfflineToolStripMenuItem.Name = "WorkOfflineToolStripMenuItem"
        Me.WorkOfflineToolStripMenuItem.CheckOnClick = True
        Me.WorkOfflineToolStripMenuItem.Text = "Work &Offline"
        '
        'FileSeparator
        '
        Me.FileSeparator.Name = "FileSeparator"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ContactsToolStripMenuItem
        '
        Me.ContactsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContactListToolStripMenuItem, Me.DistributionListsToolStripMenuItem, Me.CustomFieldsToolStripMenuItem})
        Me.ContactsToolStripMenuItem.Name = "ContactsToolStripMenuItem"
        Me.ContactsToolStripMenuItem.Text = "&Contacts"
        '
        'ContactListToolStripMenuItem
        '
        Me.ContactListToolStripMenuItem.Name = "ContactListToolStripMenuItem"
        Me.ContactListToolStripMenuItem.Text = "&Contact List"
        '
        'DistributionListsToolStripMenuItem
        '
        Me.DistributionListsToolStripMenuItem.Name = "DistributionListsToolStripMenuItem"
        Me.DistributionListsToolStripMenuItem.Text = "&Distribution Lists"
        '
        'CustomFieldsToolStripMenuItem
        '
        Me.CustomFieldsToolStripMenuItem.Name = "CustomFieldsToolStripMenuItem"
        Me.CustomFieldsToolStripMenuItem.Text = "Custom &Fields"
        '
        'MessagesToolStripMenuItem
        '
        Me.MessagesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DashboardToolStripMenuItem, Me.ComposeSMSToolStripMenuItem, Me.DraftsToolStripMenuItem, Me.OutboxToolStripMenuItem, Me.SentSMSToolStripMenuItem, Me.MessagesSeparator, Me.TemplatesToolStripMenuItem, Me.AutoTextToolStripMenuItem})
        Me.MessagesToolStripMenuItem.Name = "MessagesToolStripMenuItem"
        Me.MessagesToolStripMenuItem.Text = "&Messages"
        '
        'DashboardToolStripMenuItem
        '
        Me.DashboardToolStripMenuItem.Name = "DashboardToolStripMenuItem"
        Me.DashboardToolStripMenuItem.Text = "D&ashboard"
        '
        'ComposeSMSToolStripMenuItem
        '
        Me.ComposeSMSToolStripMenuItem.Name = "ComposeSMSToolStripMenuItem"
        Me.ComposeSMSToolStripMenuItem.Text = "&Compose SMS"
        '
        'DraftsToolStripMenuItem
        '
        Me.DraftsToolStripMenuItem.Name = "DraftsToolStripMenuItem"
        Me.DraftsToolStripMenuItem.Text = "&Drafts"
        '
        'OutboxToolStripMenuItem
        '
        Me.OutboxToolStripMenuItem.Name = "OutboxToolStripMenuItem"
        Me.OutboxToolStripMenuItem.Text = "&Outbox"
        '
        'SentSMSToolStripMenuItem
        '
        Me.SentSMSToolStripMenuItem.Name = "SentSMSToolStripMenuItem"
        Me.SentSMSToolStripMenuItem.Text = "&Sent Items"
        '
        'MessagesSeparator
        '
        Me.MessagesSeparator.Name = "MessagesSeparator"
        '
        'TemplatesToolStripMenuItem
        '
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesToolStripMenuItem.Text = "&Templates"
        '
        'AutoTextToolStripMenuItem
        '
        Me.AutoTextToolStripMenuItem.Name = "AutoTextToolStripMenuItem"
        Me.AutoTextToolStripMenuItem.Text = "&Auto Text"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SenderProfilesToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'SenderProfilesToolStripMenuItem
        '
        Me.SenderProfilesToolStripMenuItem.Name = "SenderProfilesToolStripMenuItem"
        Me.SenderProfilesToolStripMenuItem.Text = "&Sender Profiles"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActivateToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ActivateToolStripMenuItem
        '
        Me.ActivateToolStripMenuItem.Name = "ActivateToolStripMenuItem"
        Me.ActivateToolStripMenuItem.Text = "&Activate Product..."
        '
        'status
        '
        Me.status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stbInfo, Me.stbProgress, Me.tsdConnections})
        Me.status.Location = New System.Drawing.Point(0, 708)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(1008, 22)
        Me.status.TabIndex = 1
        '
        'stbInfo
        '
        Me.stbInfo.Name = "stbInfo"
        Me.stbInfo.Size = New System.Drawing.Size(740, 17)
        Me.stbInfo.Spring = True
        Me.stbInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbProgress
        '
        Me.stbProgress.Name = "stbProgress"
        Me.stbProgress.Size = New System.Drawing.Size(100, 16)
        Me.stbProgress.Visible = False
        '
        'tsdConnections
        '
        Me.tsdConnections.Name = "tsdConnections"
        Me.tsdConnections.Size = New System.Drawing.Size(150, 20)
        Me.tsdConnections.Text = "0 Active Connection(s)"
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.pnlLeftInner)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 24)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(160, 684)
        Me.pnlLeft.TabIndex = 2
        '
        'pnlLeftInner
        '
        Me.pnlLeftInner.BackColor = System.Drawing.Color.Transparent
        Me.pnlLeftInner.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbnDashboard, Me.lbnCompose, Me.lbnContacts, Me.lbnDrafts, Me.lbnOutbox, Me.lbnSentSMS})
        Me.pnlLeftInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeftInner.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlLeftInner.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeftInner.Name = "pnlLeftInner"
        Me.pnlLeftInner.Padding = New System.Windows.Forms.Padding(10, 20, 0, 0)
        Me.pnlLeftInner.Size = New System.Drawing.Size(160, 684)
        Me.pnlLeftInner.TabIndex = 0
        '
        'lbnDashboard
        '
        Me.lbnDashboard.AutoSize = True
        Me.lbnDashboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbnDashboard.LinkColor = System.Drawing.Color.White
        Me.lbnDashboard.Margin = New System.Windows.Forms.Padding(3, 0, 3, 12)
        Me.lbnDashboard.Name = "lbnDashboard"
        Me.lbnDashboard.TabIndex = 0
        Me.lbnDashboard.TabStop = True
        Me.lbnDashboard.Text = "Dashboard"
        '
        'lbnCompose
        '
        Me.lbnCompose.AutoSize = True
        Me.lbnCompose.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbnCompose.LinkColor = System.Drawing.Color.White
        Me.lbnCompose.Margin = New System.Windows.Forms.Padding(3, 0, 3, 12)
        Me.lbnCompose.Name = "lbnCompose"
        Me.lbnCompose.TabIndex = 1
        Me.lbnCompose.TabStop = True
        Me.lbnCompose.Text = "Compose SMS"
        '
        'lbnContacts
        '
        Me.lbnContacts.AutoSize = True
        Me.lbnContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbnContacts.LinkColor = System.Drawing.Color.White
        Me.lbnContacts.Margin = New System.Windows.Forms.Padding(3, 0, 3, 12)
        Me.lbnContacts.Name = "lbnContacts"
        Me.lbnContacts.TabIndex = 2
        Me.lbnContacts.TabStop = True
        Me.lbnContacts.Text = "Contacts"
        '
        'lbnDrafts
        '
        Me.lbnDrafts.AutoSize = True
        Me.lbnDrafts.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbnDrafts.LinkColor = System.Drawing.Color.White
        Me.lbnDrafts.Margin = New System.Windows.Forms.Padding(3, 0, 3, 12)
        Me.lbnDrafts.Name = "lbnDrafts"
        Me.lbnDrafts.TabIndex = 3
        Me.lbnDrafts.TabStop = True
        Me.lbnDrafts.Text = "Drafts"
        '
        'lbnOutbox
        '
        Me.lbnOutbox.AutoSize = True
        Me.lbnOutbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbnOutbox.LinkColor = System.Drawing.Color.White
        Me.lbnOutbox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 12)
        Me.lbnOutbox.Name = "lbnOutbox"
        Me.lbnOutbox.TabIndex = 4
        Me.lbnOutbox.TabStop = True
        Me.lbnOutbox.Text = "Outbox"
        '
        'lbnSentSMS
        '
        Me.lbnSentSMS.AutoSize = True
        Me.lbnSentSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbnSentSMS.LinkColor = System.Drawing.Color.White
        Me.lbnSentSMS.Margin = New System.Windows.Forms.Padding(3, 0, 3, 12)
        Me.lbnSentSMS.Name = "lbnSentSMS"
        Me.lbnSentSMS.TabIndex = 5
        Me.lbnSentSMS.TabStop = True
        Me.lbnSentSMS.Text = "Sent Items"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.status)
        Me.Controls.Add(Me.MainMenu)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS Frenzy Standard"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.status.ResumeLayout(False)
        Me.status.PerformLayout()
        Me.pnlLeftInner.ResumeLayout(False)
        Me.pnlLeftInner.PerformLayout()
        Me.pnlLeft.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkOfflineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistributionListsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomFieldsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DashboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComposeSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DraftsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutboxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SentSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessagesSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SenderProfilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents status As System.Windows.Forms.StatusStrip
    Friend WithEvents stbInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsdConnections As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlLeftInner As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbnDashboard As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnCompose As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnContacts As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnDrafts As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnOutbox As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnSentSMS As System.Windows.Forms.LinkLabel
End Class
