<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDrafts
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnSendSMS = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmnOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SendSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendACopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gvSMS = New SMSFrenzy.vDataGridView()
        Me.SenderId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileReceiver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiverContactId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsFlash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValidityPeriod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Encoding = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AskDeliveryReport = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DLId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SenderProfileId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DLName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstSP = New SMSFrenzy.vDropDown()
        Me.txtSearch = New SMSFrenzy.vTextBox()
        Me.pnlBottom.SuspendLayout()
        Me.cmnOptions.SuspendLayout()
        CType(Me.gvSMS, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTitle.Text = "Drafts SMS-"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOptions
        '
        Me.btnOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOptions.Location = New System.Drawing.Point(612, 75)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(75, 23)
        Me.btnOptions.TabIndex = 3
        Me.btnOptions.Text = "&Options..."
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(531, 75)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnSendSMS)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 351)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(699, 50)
        Me.pnlBottom.TabIndex = 5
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
        Me.btnCancel.Location = New System.Drawing.Point(586, 9)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cmnOptions
        '
        Me.cmnOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem1, Me.SendSMSToolStripMenuItem, Me.SendACopyToolStripMenuItem})
        Me.cmnOptions.Name = "ContextMenuStrip1"
        Me.cmnOptions.Size = New System.Drawing.Size(215, 98)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.ShortcutKeyDisplayString = "Enter"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(211, 6)
        '
        'SendSMSToolStripMenuItem
        '
        Me.SendSMSToolStripMenuItem.Name = "SendSMSToolStripMenuItem"
        Me.SendSMSToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.SendSMSToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.SendSMSToolStripMenuItem.Text = "Send SMS"
        '
        'SendACopyToolStripMenuItem
        '
        Me.SendACopyToolStripMenuItem.Name = "SendACopyToolStripMenuItem"
        Me.SendACopyToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.SendACopyToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.SendACopyToolStripMenuItem.Text = "Send a Copy"
        '
        'gvSMS
        '
        Me.gvSMS.AllowUserToAddRows = False
        Me.gvSMS.AllowUserToDeleteRows = False
        Me.gvSMS.AllowUserToResizeRows = False
        Me.gvSMS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvSMS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gvSMS.BackgroundColor = System.Drawing.Color.White
        Me.gvSMS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvSMS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvSMS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gvSMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvSMS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.SenderId, Me.MobileReceiver, Me.SMS, Me.ReceiverContactId, Me.IsFlash, Me.ValidityPeriod, Me.Encoding, Me.AskDeliveryReport, Me.DLId, Me.SenderProfileId, Me.DLName, Me.ContactName})
        Me.gvSMS.ContextMenuStrip = Me.cmnOptions
        Me.gvSMS.GridColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.gvSMS.Location = New System.Drawing.Point(0, 105)
        Me.gvSMS.Margin = New System.Windows.Forms.Padding(4)
        Me.gvSMS.Name = "gvSMS"
        Me.gvSMS.ReadOnly = True
        Me.gvSMS.RowHeadersVisible = False
        Me.gvSMS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvSMS.Size = New System.Drawing.Size(699, 245)
        Me.gvSMS.TabIndex = 4
        '
        'SenderId
        '
        Me.SenderId.DataPropertyName = "SenderId"
        Me.SenderId.HeaderText = "From"
        Me.SenderId.Name = "SenderId"
        Me.SenderId.ReadOnly = True
        '
        'MobileReceiver
        '
        Me.MobileReceiver.DataPropertyName = "MobileReceiver"
        Me.MobileReceiver.HeaderText = "To"
        Me.MobileReceiver.Name = "MobileReceiver"
        Me.MobileReceiver.ReadOnly = True
        '
        'SMS
        '
        Me.SMS.DataPropertyName = "SMS"
        Me.SMS.HeaderText = "SMS"
        Me.SMS.Name = "SMS"
        Me.SMS.ReadOnly = True
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "Id"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'ReceiverContactId
        '
        Me.ReceiverContactId.DataPropertyName = "ReceiverContactId"
        Me.ReceiverContactId.HeaderText = "ReceiverContactId"
        Me.ReceiverContactId.Name = "ReceiverContactId"
        Me.ReceiverContactId.ReadOnly = True
        Me.ReceiverContactId.Visible = False
        '
        'IsFlash
        '
        Me.IsFlash.DataPropertyName = "IsFlash"
        Me.IsFlash.HeaderText = "IsFlash"
        Me.IsFlash.Name = "IsFlash"
        Me.IsFlash.ReadOnly = True
        Me.IsFlash.Visible = False
        '
        'ValidityPeriod
        '
        Me.ValidityPeriod.DataPropertyName = "ValidityPeriod"
        Me.ValidityPeriod.HeaderText = "ValidityPeriod"
        Me.ValidityPeriod.Name = "ValidityPeriod"
        Me.ValidityPeriod.ReadOnly = True
        Me.ValidityPeriod.Visible = False
        '
        'Encoding
        '
        Me.Encoding.DataPropertyName = "Encoding"
        Me.Encoding.HeaderText = "Encoding"
        Me.Encoding.Name = "Encoding"
        Me.Encoding.ReadOnly = True
        Me.Encoding.Visible = False
        '
        'AskDeliveryReport
        '
        Me.AskDeliveryReport.DataPropertyName = "AskDeliveryReport"
        Me.AskDeliveryReport.HeaderText = "AskDeliveryReport"
        Me.AskDeliveryReport.Name = "AskDeliveryReport"
        Me.AskDeliveryReport.ReadOnly = True
        Me.AskDeliveryReport.Visible = False
        '
        'DLId
        '
        Me.DLId.DataPropertyName = "DLId"
        Me.DLId.HeaderText = "DLId"
        Me.DLId.Name = "DLId"
        Me.DLId.ReadOnly = True
        Me.DLId.Visible = False
        '
        'SenderProfileId
        '
        Me.SenderProfileId.DataPropertyName = "SenderProfileId"
        Me.SenderProfileId.HeaderText = "SenderProfileId"
        Me.SenderProfileId.Name = "SenderProfileId"
        Me.SenderProfileId.ReadOnly = True
        Me.SenderProfileId.Visible = False
        '
        'DLName
        '
        Me.DLName.DataPropertyName = "DLName"
        Me.DLName.HeaderText = "DLName"
        Me.DLName.Name = "DLName"
        Me.DLName.ReadOnly = True
        Me.DLName.Visible = False
        '
        'ContactName
        '
        Me.ContactName.DataPropertyName = "ContactName"
        Me.ContactName.HeaderText = "ContactName"
        Me.ContactName.Name = "ContactName"
        Me.ContactName.ReadOnly = True
        Me.ContactName.Visible = False
        '
        'lstSP
        '
        Me.lstSP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSP.FormattingEnabled = True
        Me.lstSP.Items.AddRange(New Object() {"ONe", "two", "three"})
        Me.lstSP.Location = New System.Drawing.Point(119, 9)
        Me.lstSP.Name = "lstSP"
        Me.lstSP.Size = New System.Drawing.Size(402, 32)
        Me.lstSP.TabIndex = 1
        Me.lstSP.TextColor = System.Drawing.Color.Empty
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(12, 78)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(508, 20)
        Me.txtSearch.TabIndex = 7
        Me.txtSearch.WaterMarkText = "Enter Search criteria"
        '
        'frmDrafts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 401)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.gvSMS)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.lstSP)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmDrafts"
        Me.Text = "Manage Draft SMS"
        Me.pnlBottom.ResumeLayout(False)
        Me.cmnOptions.ResumeLayout(False)
        CType(Me.gvSMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstSP As SMSFrenzy.vDropDown
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnSendSMS As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gvSMS As SMSFrenzy.vDataGridView
    Friend WithEvents SenderId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileReceiver As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiverContactId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsFlash As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValidityPeriod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Encoding As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AskDeliveryReport As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DLId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SenderProfileId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DLName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmnOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SendSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendACopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearch As SMSFrenzy.vTextBox
End Class
