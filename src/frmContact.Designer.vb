<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContact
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
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.txtF1 = New System.Windows.Forms.TextBox
        Me.lblF1 = New System.Windows.Forms.Label
        Me.txtF3 = New System.Windows.Forms.TextBox
        Me.lblF3 = New System.Windows.Forms.Label
        Me.txtF2 = New System.Windows.Forms.TextBox
        Me.lblF2 = New System.Windows.Forms.Label
        Me.txtF4 = New System.Windows.Forms.TextBox
        Me.lblF4 = New System.Windows.Forms.Label
        Me.txtF5 = New System.Windows.Forms.TextBox
        Me.lblF5 = New System.Windows.Forms.Label
        Me.dtpBirth = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpAnniversary = New System.Windows.Forms.DateTimePicker
        Me.txtLastName = New SMSFrenzy.vTextBox
        Me.txtFirstName = New SMSFrenzy.vTextBox
        Me.chkIsActive = New System.Windows.Forms.CheckBox
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(16, 11)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(73, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Contact"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnNew)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 377)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(695, 50)
        Me.pnlBottom.TabIndex = 23
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(13, 9)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(100, 28)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(582, 9)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(474, 9)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(100, 28)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Save"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(123, 148)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(204, 23)
        Me.txtCity.TabIndex = 8
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(123, 119)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(204, 23)
        Me.txtEmail.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 93)
        Me.Label3.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Mobile:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 122)
        Me.Label4.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "E-mail:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 152)
        Me.Label5.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "City:"
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(123, 90)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(204, 23)
        Me.txtMobile.TabIndex = 4
        '
        'txtF1
        '
        Me.txtF1.Location = New System.Drawing.Point(123, 177)
        Me.txtF1.Name = "txtF1"
        Me.txtF1.Size = New System.Drawing.Size(451, 23)
        Me.txtF1.TabIndex = 14
        Me.txtF1.Visible = False
        '
        'lblF1
        '
        Me.lblF1.AutoSize = True
        Me.lblF1.Location = New System.Drawing.Point(17, 180)
        Me.lblF1.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.lblF1.Name = "lblF1"
        Me.lblF1.Size = New System.Drawing.Size(28, 17)
        Me.lblF1.TabIndex = 13
        Me.lblF1.Text = "F1:"
        Me.lblF1.Visible = False
        '
        'txtF3
        '
        Me.txtF3.Location = New System.Drawing.Point(123, 235)
        Me.txtF3.Name = "txtF3"
        Me.txtF3.Size = New System.Drawing.Size(451, 23)
        Me.txtF3.TabIndex = 18
        Me.txtF3.Visible = False
        '
        'lblF3
        '
        Me.lblF3.AutoSize = True
        Me.lblF3.Location = New System.Drawing.Point(17, 238)
        Me.lblF3.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.lblF3.Name = "lblF3"
        Me.lblF3.Size = New System.Drawing.Size(28, 17)
        Me.lblF3.TabIndex = 17
        Me.lblF3.Text = "F3:"
        Me.lblF3.Visible = False
        '
        'txtF2
        '
        Me.txtF2.Location = New System.Drawing.Point(123, 206)
        Me.txtF2.Name = "txtF2"
        Me.txtF2.Size = New System.Drawing.Size(451, 23)
        Me.txtF2.TabIndex = 16
        Me.txtF2.Visible = False
        '
        'lblF2
        '
        Me.lblF2.AutoSize = True
        Me.lblF2.Location = New System.Drawing.Point(18, 209)
        Me.lblF2.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.lblF2.Name = "lblF2"
        Me.lblF2.Size = New System.Drawing.Size(28, 17)
        Me.lblF2.TabIndex = 15
        Me.lblF2.Text = "F2:"
        Me.lblF2.Visible = False
        '
        'txtF4
        '
        Me.txtF4.Location = New System.Drawing.Point(123, 264)
        Me.txtF4.Name = "txtF4"
        Me.txtF4.Size = New System.Drawing.Size(451, 23)
        Me.txtF4.TabIndex = 20
        Me.txtF4.Visible = False
        '
        'lblF4
        '
        Me.lblF4.AutoSize = True
        Me.lblF4.Location = New System.Drawing.Point(17, 267)
        Me.lblF4.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.lblF4.Name = "lblF4"
        Me.lblF4.Size = New System.Drawing.Size(28, 17)
        Me.lblF4.TabIndex = 19
        Me.lblF4.Text = "F4:"
        Me.lblF4.Visible = False
        '
        'txtF5
        '
        Me.txtF5.Location = New System.Drawing.Point(123, 293)
        Me.txtF5.Name = "txtF5"
        Me.txtF5.Size = New System.Drawing.Size(451, 23)
        Me.txtF5.TabIndex = 22
        Me.txtF5.Visible = False
        '
        'lblF5
        '
        Me.lblF5.AutoSize = True
        Me.lblF5.Location = New System.Drawing.Point(17, 296)
        Me.lblF5.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.lblF5.Name = "lblF5"
        Me.lblF5.Size = New System.Drawing.Size(28, 17)
        Me.lblF5.TabIndex = 21
        Me.lblF5.Text = "F5:"
        Me.lblF5.Visible = False
        '
        'dtpBirth
        '
        Me.dtpBirth.Checked = False
        Me.dtpBirth.CustomFormat = "dd/MM/yyyy"
        Me.dtpBirth.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpBirth.Location = New System.Drawing.Point(455, 87)
        Me.dtpBirth.Name = "dtpBirth"
        Me.dtpBirth.ShowCheckBox = True
        Me.dtpBirth.Size = New System.Drawing.Size(119, 23)
        Me.dtpBirth.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(333, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Birth Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(333, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Anniversary Date:"
        '
        'dtpAnniversary
        '
        Me.dtpAnniversary.Checked = False
        Me.dtpAnniversary.CustomFormat = "dd/MM/yyyy"
        Me.dtpAnniversary.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAnniversary.Location = New System.Drawing.Point(455, 119)
        Me.dtpAnniversary.Name = "dtpAnniversary"
        Me.dtpAnniversary.ShowCheckBox = True
        Me.dtpAnniversary.Size = New System.Drawing.Size(119, 23)
        Me.dtpAnniversary.TabIndex = 12
        '
        'txtLastName
        '
        Me.txtLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(276, 51)
        Me.txtLastName.Margin = New System.Windows.Forms.Padding(5)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(298, 29)
        Me.txtLastName.TabIndex = 2
        Me.txtLastName.WaterMarkText = "Last Name"
        '
        'txtFirstName
        '
        Me.txtFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(16, 51)
        Me.txtFirstName.Margin = New System.Windows.Forms.Padding(5)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(250, 29)
        Me.txtFirstName.TabIndex = 1
        Me.txtFirstName.WaterMarkText = "First Name"
        '
        'chkIsActive
        '
        Me.chkIsActive.AutoSize = True
        Me.chkIsActive.Location = New System.Drawing.Point(509, 22)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(65, 21)
        Me.chkIsActive.TabIndex = 24
        Me.chkIsActive.Text = "Active"
        Me.chkIsActive.UseVisualStyleBackColor = True
        '
        'frmContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 427)
        Me.Controls.Add(Me.chkIsActive)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpAnniversary)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpBirth)
        Me.Controls.Add(Me.txtF5)
        Me.Controls.Add(Me.lblF5)
        Me.Controls.Add(Me.txtF4)
        Me.Controls.Add(Me.lblF4)
        Me.Controls.Add(Me.txtF3)
        Me.Controls.Add(Me.lblF3)
        Me.Controls.Add(Me.txtF2)
        Me.Controls.Add(Me.lblF2)
        Me.Controls.Add(Me.txtF1)
        Me.Controls.Add(Me.lblF1)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmContact"
        Me.Text = "frmContact"
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As SMSFrenzy.vTextBox
    Friend WithEvents txtLastName As SMSFrenzy.vTextBox
    Friend WithEvents txtF1 As System.Windows.Forms.TextBox
    Friend WithEvents lblF1 As System.Windows.Forms.Label
    Friend WithEvents txtF3 As System.Windows.Forms.TextBox
    Friend WithEvents lblF3 As System.Windows.Forms.Label
    Friend WithEvents txtF2 As System.Windows.Forms.TextBox
    Friend WithEvents lblF2 As System.Windows.Forms.Label
    Friend WithEvents txtF4 As System.Windows.Forms.TextBox
    Friend WithEvents lblF4 As System.Windows.Forms.Label
    Friend WithEvents txtF5 As System.Windows.Forms.TextBox
    Friend WithEvents lblF5 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents dtpBirth As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpAnniversary As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkIsActive As System.Windows.Forms.CheckBox
End Class
