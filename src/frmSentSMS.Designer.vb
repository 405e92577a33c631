<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSentSMS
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

        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtSearch = New SMSFrenzy.vTextBox()
        Me.gvSMS = New SMSFrenzy.vDataGridView()
        Me.MyIDColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMSColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentTimeTakenColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PortColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBottom.SuspendLayout()
        CType(Me.gvSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 9)
        Me.lblTitle.Text = "Sent Items"
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 0
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(300, 12)
        Me.txtSearch.Size = New System.Drawing.Size(380, 24)
        Me.txtSearch.WaterMarkText = "Enter Search criteria"
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.TabIndex = 1
        '
        'gvSMS
        '
        Me.gvSMS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MyIDColumn, Me.ToColumn, Me.SMSColumn, Me.SentDateColumn, Me.SentTimeTakenColumn, Me.PortColumn})
        Me.gvSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvSMS.AutoGenerateColumns = False
        Me.gvSMS.Location = New System.Drawing.Point(12, 48)
        Me.gvSMS.Size = New System.Drawing.Size(668, 360)
        Me.gvSMS.ReadOnly = True
        Me.gvSMS.Name = "gvSMS"
        Me.gvSMS.TabIndex = 2
        '
        'MyIDColumn
        '
        Me.MyIDColumn.DataPropertyName = "Id"
        Me.MyIDColumn.HeaderText = "Id"
        Me.MyIDColumn.Visible = False
        Me.MyIDColumn.Name = "MyIDColumn"
        '
        'ToColumn
        '
        Me.ToColumn.DataPropertyName = "MobileReceiver"
        Me.ToColumn.HeaderText = "To"
        Me.ToColumn.Width = 140
        Me.ToColumn.Name = "ToColumn"
        '
        'SMSColumn
        '
        Me.SMSColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SMSColumn.DataPropertyName = "SMS"
        Me.SMSColumn.HeaderText = "SMS"
        Me.SMSColumn.Name = "SMSColumn"
        '
        'SentDateColumn
        '
        Me.SentDateColumn.DataPropertyName = "SentDate"
        Me.SentDateColumn.HeaderText = "Sent On"
        Me.SentDateColumn.Width = 130
        Me.SentDateColumn.Name = "SentDateColumn"
        '
        'SentTimeTakenColumn
        '
        Me.SentTimeTakenColumn.DataPropertyName = "SentTimeTaken"
        Me.SentTimeTakenColumn.HeaderText = "Seconds"
        Me.SentTimeTakenColumn.Width = 70
        Me.SentTimeTakenColumn.Name = "SentTimeTakenColumn"
        '
        'PortColumn
        '
        Me.PortColumn.DataPropertyName = "Port"
        Me.PortColumn.HeaderText = "Port"
        Me.PortColumn.Width = 80
        Me.PortColumn.Name = "PortColumn"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnDelete)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 422)
        Me.pnlBottom.Size = New System.Drawing.Size(692, 50)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.TabIndex = 9
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(12, 11)
        Me.btnDelete.Size = New System.Drawing.Size(100, 28)
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 10
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(580, 11)
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 11
        '
        'frmSentSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 472)
        Me.Text = "Sent Items"
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.gvSMS)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmSentSMS"
        CType(Me.gvSMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtSearch As SMSFrenzy.vTextBox
    Friend WithEvents gvSMS As SMSFrenzy.vDataGridView
    Friend WithEvents MyIDColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMSColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentTimeTakenColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PortColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
