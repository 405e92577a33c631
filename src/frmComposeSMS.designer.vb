<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComposeSMS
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
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Me.txtSMS = New System.Windows.Forms.RichTextBox
        Me.lstReceivers = New System.Windows.Forms.ListBox
        Me.cmnContactOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveDuplicatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.AddContactsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblEncoding = New System.Windows.Forms.Label
        Me.chkFlash = New System.Windows.Forms.CheckBox
        Me.chkDelieryReport = New System.Windows.Forms.CheckBox
        Me.lblSMSFragments = New System.Windows.Forms.Label
        Me.lblCharCount = New System.Windows.Forms.Label
        Me.btnInsertAutoText = New System.Windows.Forms.Button
        Me.btnInsertTemplate = New System.Windows.Forms.Button
        Me.btnAddContacts = New System.Windows.Forms.Button
        Me.btnContactOptions = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnOutbox = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSaveDraft = New System.Windows.Forms.Button
        Me.lstSenders = New System.Windows.Forms.ComboBox
        Me.lblReceiverCount = New System.Windows.Forms.Label
        Me.cmnAutoText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContactsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnTemplates = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lstDL = New System.Windows.Forms.ComboBox
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.txtMobiles = New SMSFrenzy.vTextBox
        Label1 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Me.cmnContactOptions.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.cmnAutoText.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(144, 376)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(9, 13)
        Label1.TabIndex = 21
        Label1.Text = "|"
        '
        'Label2
        '
        Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(214, 376)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(9, 13)
        Label2.TabIndex = 22
        Label2.Text = "|"
        '
        'Label3
        '
        Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Label3.AutoSize = True
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(318, 376)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(9, 13)
        Label3.TabIndex = 23
        Label3.Text = "|"
        '
        'txtSMS
        '
        Me.txtSMS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMS.Location = New System.Drawing.Point(12, 86)
        Me.txtSMS.Name = "txtSMS"
        Me.txtSMS.Size = New System.Drawing.Size(464, 235)
        Me.txtSMS.TabIndex = 2
        Me.txtSMS.Text = ""
        '
        'lstReceivers
        '
        Me.lstReceivers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstReceivers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstReceivers.ContextMenuStrip = Me.cmnContactOptions
        Me.lstReceivers.FormattingEnabled = True
        Me.lstReceivers.IntegralHeight = False
        Me.lstReceivers.Location = New System.Drawing.Point(6, 62)
        Me.lstReceivers.Name = "lstReceivers"
        Me.lstReceivers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstReceivers.Size = New System.Drawing.Size(200, 297)
        Me.lstReceivers.TabIndex = 2
        '
        'cmnContactOptions
        '
        Me.cmnContactOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveSelectedToolStripMenuItem, Me.RemoveDuplicatesToolStripMenuItem, Me.ClearListToolStripMenuItem, Me.ToolStripMenuItem2, Me.AddContactsToolStripMenuItem, Me.ToolStripMenuItem1, Me.PasteToolStripMenuItem})
        Me.cmnContactOptions.Name = "cmnContactOptions"
        Me.cmnContactOptions.Size = New System.Drawing.Size(176, 126)
        '
        'RemoveSelectedToolStripMenuItem
        '
        Me.RemoveSelectedToolStripMenuItem.Name = "RemoveSelectedToolStripMenuItem"
        Me.RemoveSelectedToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.RemoveSelectedToolStripMenuItem.Text = "&Remove Selected"
        '
        'RemoveDuplicatesToolStripMenuItem
        '
        Me.RemoveDuplicatesToolStripMenuItem.Name = "RemoveDuplicatesToolStripMenuItem"
        Me.RemoveDuplicatesToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.RemoveDuplicatesToolStripMenuItem.Text = "Remove Duplicates"
        '
        'ClearListToolStripMenuItem
        '
        Me.ClearListToolStripMenuItem.Name = "ClearListToolStripMenuItem"
        Me.ClearListToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ClearListToolStripMenuItem.Text = "Clear List"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(172, 6)
        '
        'AddContactsToolStripMenuItem
        '
        Me.AddContactsToolStripMenuItem.Name = "AddContactsToolStripMenuItem"
        Me.AddContactsToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AddContactsToolStripMenuItem.Text = "&Add Contacts..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(172, 6)
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'lblEncoding
        '
        Me.lblEncoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEncoding.AutoSize = True
        Me.lblEncoding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncoding.Location = New System.Drawing.Point(13, 376)
        Me.lblEncoding.Name = "lblEncoding"
        Me.lblEncoding.Size = New System.Drawing.Size(125, 13)
        Me.lblEncoding.TabIndex = 7
        Me.lblEncoding.Text = "7-Bit(GSM) Encoding"
        '
        'chkFlash
        '
        Me.chkFlash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFlash.AutoSize = True
        Me.chkFlash.Location = New System.Drawing.Point(254, 327)
        Me.chkFlash.Name = "chkFlash"
        Me.chkFlash.Size = New System.Drawing.Size(81, 17)
        Me.chkFlash.TabIndex = 5
        Me.chkFlash.Text = "FLash SMS"
        Me.chkFlash.UseVisualStyleBackColor = True
        '
        'chkDelieryReport
        '
        Me.chkDelieryReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDelieryReport.AutoSize = True
        Me.chkDelieryReport.Location = New System.Drawing.Point(341, 327)
        Me.chkDelieryReport.Name = "chkDelieryReport"
        Me.chkDelieryReport.Size = New System.Drawing.Size(135, 17)
        Me.chkDelieryReport.TabIndex = 6
        Me.chkDelieryReport.Text = "Enable Delivery Report"
        Me.chkDelieryReport.UseVisualStyleBackColor = True
        '
        'lblSMSFragments
        '
        Me.lblSMSFragments.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSMSFragments.AutoSize = True
        Me.lblSMSFragments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMSFragments.Location = New System.Drawing.Point(154, 376)
        Me.lblSMSFragments.Name = "lblSMSFragments"
        Me.lblSMSFragments.Size = New System.Drawing.Size(54, 13)
        Me.lblSMSFragments.TabIndex = 8
        Me.lblSMSFragments.Text = "{0} SMS"
        '
        'lblCharCount
        '
        Me.lblCharCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCharCount.AutoSize = True
        Me.lblCharCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharCount.Location = New System.Drawing.Point(223, 376)
        Me.lblCharCount.Name = "lblCharCount"
        Me.lblCharCount.Size = New System.Drawing.Size(89, 13)
        Me.lblCharCount.TabIndex = 9
        Me.lblCharCount.Text = "{0} Characters"
        '
        'btnInsertAutoText
        '
        Me.btnInsertAutoText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInsertAutoText.Location = New System.Drawing.Point(12, 327)
        Me.btnInsertAutoText.Name = "btnInsertAutoText"
        Me.btnInsertAutoText.Size = New System.Drawing.Size(108, 23)
        Me.btnInsertAutoText.TabIndex = 3
        Me.btnInsertAutoText.Text = "Insert AutoText..."
        Me.btnInsertAutoText.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnInsertAutoText.UseVisualStyleBackColor = True
        '
        'btnInsertTemplate
        '
        Me.btnInsertTemplate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInsertTemplate.Location = New System.Drawing.Point(126, 327)
        Me.btnInsertTemplate.Name = "btnInsertTemplate"
        Me.btnInsertTemplate.Size = New System.Drawing.Size(108, 23)
        Me.btnInsertTemplate.TabIndex = 4
        Me.btnInsertTemplate.Text = "Insert Template..."
        Me.btnInsertTemplate.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnInsertTemplate.UseVisualStyleBackColor = True
        '
        'btnAddContacts
        '
        Me.btnAddContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddContacts.Location = New System.Drawing.Point(6, 365)
        Me.btnAddContacts.Name = "btnAddContacts"
        Me.btnAddContacts.Size = New System.Drawing.Size(109, 23)
        Me.btnAddContacts.TabIndex = 3
        Me.btnAddContacts.Text = "&Add Contacts..."
        Me.btnAddContacts.UseVisualStyleBackColor = True
        '
        'btnContactOptions
        '
        Me.btnContactOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContactOptions.Location = New System.Drawing.Point(121, 365)
        Me.btnContactOptions.Name = "btnContactOptions"
        Me.btnContactOptions.Size = New System.Drawing.Size(85, 23)
        Me.btnContactOptions.TabIndex = 4
        Me.btnContactOptions.Text = "Options..."
        Me.btnContactOptions.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(137, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Compose SMS"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnOutbox)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnSaveDraft)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 399)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(694, 50)
        Me.pnlBottom.TabIndex = 10
        '
        'btnOutbox
        '
        Me.btnOutbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOutbox.Location = New System.Drawing.Point(365, 9)
        Me.btnOutbox.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOutbox.Name = "btnOutbox"
        Me.btnOutbox.Size = New System.Drawing.Size(100, 28)
        Me.btnOutbox.TabIndex = 0
        Me.btnOutbox.Text = "&Send"
        Me.btnOutbox.UseVisualStyleBackColor = True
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
        'btnSaveDraft
        '
        Me.btnSaveDraft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveDraft.Location = New System.Drawing.Point(473, 9)
        Me.btnSaveDraft.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveDraft.Name = "btnSaveDraft"
        Me.btnSaveDraft.Size = New System.Drawing.Size(100, 28)
        Me.btnSaveDraft.TabIndex = 1
        Me.btnSaveDraft.Text = "Save as &Draft"
        Me.btnSaveDraft.UseVisualStyleBackColor = True
        '
        'lstSenders
        '
        Me.lstSenders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSenders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstSenders.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSenders.FormattingEnabled = True
        Me.lstSenders.Location = New System.Drawing.Point(12, 48)
        Me.lstSenders.Name = "lstSenders"
        Me.lstSenders.Size = New System.Drawing.Size(464, 32)
        Me.lstSenders.TabIndex = 1
        '
        'lblReceiverCount
        '
        Me.lblReceiverCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblReceiverCount.AutoSize = True
        Me.lblReceiverCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceiverCount.Location = New System.Drawing.Point(328, 376)
        Me.lblReceiverCount.Name = "lblReceiverCount"
        Me.lblReceiverCount.Size = New System.Drawing.Size(68, 13)
        Me.lblReceiverCount.TabIndex = 10
        Me.lblReceiverCount.Text = "0 Contacts"
        '
        'cmnAutoText
        '
        Me.cmnAutoText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContactsToolStripMenuItem, Me.SystemToolStripMenuItem, Me.UserToolStripMenuItem})
        Me.cmnAutoText.Name = "cmnAutoText"
        Me.cmnAutoText.Size = New System.Drawing.Size(122, 70)
        '
        'ContactsToolStripMenuItem
        '
        Me.ContactsToolStripMenuItem.Name = "ContactsToolStripMenuItem"
        Me.ContactsToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.ContactsToolStripMenuItem.Text = "Contacts"
        '
        'SystemToolStripMenuItem
        '
        Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
        Me.SystemToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.SystemToolStripMenuItem.Text = "System"
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.UserToolStripMenuItem.Text = "User"
        '
        'cmnTemplates
        '
        Me.cmnTemplates.Name = "cmnAutoText"
        Me.cmnTemplates.Size = New System.Drawing.Size(61, 4)
        '
        'lstDL
        '
        Me.lstDL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDL.FormattingEnabled = True
        Me.lstDL.Location = New System.Drawing.Point(6, 9)
        Me.lstDL.Name = "lstDL"
        Me.lstDL.Size = New System.Drawing.Size(199, 21)
        Me.lstDL.TabIndex = 0
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.lstDL)
        Me.pnlRight.Controls.Add(Me.lstReceivers)
        Me.pnlRight.Controls.Add(Me.txtMobiles)
        Me.pnlRight.Controls.Add(Me.btnAddContacts)
        Me.pnlRight.Controls.Add(Me.btnContactOptions)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(482, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(212, 399)
        Me.pnlRight.TabIndex = 9
        '
        'txtMobiles
        '
        Me.txtMobiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMobiles.Location = New System.Drawing.Point(5, 36)
        Me.txtMobiles.Name = "txtMobiles"
        Me.txtMobiles.Size = New System.Drawing.Size(200, 20)
        Me.txtMobiles.TabIndex = 1
        Me.txtMobiles.WaterMarkText = "Enter Mobile Numbers"
        '
        'frmComposeSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 449)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.lblReceiverCount)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnInsertTemplate)
        Me.Controls.Add(Me.lstSenders)
        Me.Controls.Add(Me.btnInsertAutoText)
        Me.Controls.Add(Me.lblCharCount)
        Me.Controls.Add(Me.lblSMSFragments)
        Me.Controls.Add(Me.chkDelieryReport)
        Me.Controls.Add(Me.chkFlash)
        Me.Controls.Add(Me.lblEncoding)
        Me.Controls.Add(Me.txtSMS)
        Me.Name = "frmComposeSMS"
        Me.Text = "Compose SMS"
        Me.cmnContactOptions.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.cmnAutoText.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSMS As System.Windows.Forms.RichTextBox
    Friend WithEvents lstReceivers As System.Windows.Forms.ListBox
    Friend WithEvents lblEncoding As System.Windows.Forms.Label
    Friend WithEvents chkFlash As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelieryReport As System.Windows.Forms.CheckBox
    Friend WithEvents txtMobiles As SMSFrenzy.vTextBox
    Friend WithEvents lblSMSFragments As System.Windows.Forms.Label
    Friend WithEvents lblCharCount As System.Windows.Forms.Label
    Friend WithEvents btnInsertAutoText As System.Windows.Forms.Button
    Friend WithEvents btnInsertTemplate As System.Windows.Forms.Button
    Friend WithEvents btnAddContacts As System.Windows.Forms.Button
    Friend WithEvents btnContactOptions As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSaveDraft As System.Windows.Forms.Button
    Friend WithEvents lstSenders As System.Windows.Forms.ComboBox
    Friend WithEvents lblReceiverCount As System.Windows.Forms.Label
    Friend WithEvents cmnAutoText As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnTemplates As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContactsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOutbox As System.Windows.Forms.Button
    Friend WithEvents lstDL As System.Windows.Forms.ComboBox
    Friend WithEvents cmnContactOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveDuplicatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddContactsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
