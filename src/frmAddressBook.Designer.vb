<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddressBook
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
        Me.txtSearch = New SMSFrenzy.vTextBox
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnAddToList = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lstDistributionList = New System.Windows.Forms.ComboBox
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
        CType(Me.gvContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(17, 66)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(278, 20)
        Me.txtSearch.TabIndex = 2
        Me.txtSearch.WaterMarkText = "Enter Search criteria"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnAddToList)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 332)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(308, 50)
        Me.pnlBottom.TabIndex = 25
        '
        'btnAddToList
        '
        Me.btnAddToList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddToList.Location = New System.Drawing.Point(87, 9)
        Me.btnAddToList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAddToList.Name = "btnAddToList"
        Me.btnAddToList.Size = New System.Drawing.Size(100, 28)
        Me.btnAddToList.TabIndex = 0
        Me.btnAddToList.Text = "&Add to List"
        Me.btnAddToList.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(195, 9)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(13, 4)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(166, 32)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Address Book"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstDistributionList
        '
        Me.lstDistributionList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDistributionList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDistributionList.FormattingEnabled = True
        Me.lstDistributionList.Location = New System.Drawing.Point(17, 39)
        Me.lstDistributionList.Name = "lstDistributionList"
        Me.lstDistributionList.Size = New System.Drawing.Size(278, 21)
        Me.lstDistributionList.TabIndex = 1
        '
        'gvContacts
        '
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
        Me.gvContacts.Location = New System.Drawing.Point(0, 92)
        Me.gvContacts.Name = "gvContacts"
        Me.gvContacts.RowHeadersVisible = False
        Me.gvContacts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvContacts.Size = New System.Drawing.Size(308, 242)
        Me.gvContacts.TabIndex = 26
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
        'frmAddressBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(308, 382)
        Me.Controls.Add(Me.gvContacts)
        Me.Controls.Add(Me.lstDistributionList)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblTitle)
        Me.MinimizeBox = False
        Me.Name = "frmAddressBook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Address Book"
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.gvContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearch As vTextBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnAddToList As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lstDistributionList As System.Windows.Forms.ComboBox
    Friend WithEvents gvContacts As vDataGridView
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
