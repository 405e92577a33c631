<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageSenderProfiles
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New SMSFrenzy.vTextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lstType = New System.Windows.Forms.ComboBox()
        Me.lblSenderId = New System.Windows.Forms.Label()
        Me.txtSenderId = New System.Windows.Forms.TextBox()
        Me.lblSenderURL = New System.Windows.Forms.Label()
        Me.txtSenderURL = New System.Windows.Forms.TextBox()
        Me.lblSenderURLUnicode = New System.Windows.Forms.Label()
        Me.txtSenderURLUnicode = New System.Windows.Forms.TextBox()
        Me.lblDefaultPort = New System.Windows.Forms.Label()
        Me.lstDefaultPort = New System.Windows.Forms.ComboBox()
        Me.lblBaudrate = New System.Windows.Forms.Label()
        Me.lstBaudrate = New System.Windows.Forms.ComboBox()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.nudDevice = New System.Windows.Forms.NumericUpDown()
        Me.lblManufacturer = New System.Windows.Forms.Label()
        Me.txtManufacturer = New System.Windows.Forms.TextBox()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.lblIMSI = New System.Windows.Forms.Label()
        Me.txtIMSI = New System.Windows.Forms.TextBox()
        Me.lblDelay = New System.Windows.Forms.Label()
        Me.nudDelay = New System.Windows.Forms.NumericUpDown()
        Me.btnReadPort = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lstList = New System.Windows.Forms.ListBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btncClose = New System.Windows.Forms.Button()
        Me.pnlBottom.SuspendLayout()
        CType(Me.nudDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 9)
        Me.lblTitle.Text = "Sender Profiles"
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 55)
        Me.lblName.Text = "Name"
        Me.lblName.Name = "lblName"
        Me.lblName.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(130, 52)
        Me.txtName.Size = New System.Drawing.Size(250, 20)
        Me.txtName.WaterMarkText = "Enter Profile Name"
        Me.txtName.Name = "txtName"
        Me.txtName.TabIndex = 2
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 83)
        Me.lblType.Text = "Type"
        Me.lblType.Name = "lblType"
        Me.lblType.TabIndex = 3
        '
        'lstType
        '
        Me.lstType.Location = New System.Drawing.Point(130, 80)
        Me.lstType.Size = New System.Drawing.Size(250, 20)
        Me.lstType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstType.Name = "lstType"
        Me.lstType.TabIndex = 4
        '
        'lblSenderId
        '
        Me.lblSenderId.AutoSize = True
        Me.lblSenderId.Location = New System.Drawing.Point(12, 111)
        Me.lblSenderId.Text = "Sender Id"
        Me.lblSenderId.Name = "lblSenderId"
        Me.lblSenderId.TabIndex = 5
        '
        'txtSenderId
        '
        Me.txtSenderId.Location = New System.Drawing.Point(130, 108)
        Me.txtSenderId.Size = New System.Drawing.Size(250, 20)
        Me.txtSenderId.Name = "txtSenderId"
        Me.txtSenderId.TabIndex = 6
        '
        'lblSenderURL
        '
        Me.lblSenderURL.AutoSize = True
        Me.lblSenderURL.Location = New System.Drawing.Point(12, 139)
        Me.lblSenderURL.Text = "Sender URL"
        Me.lblSenderURL.Name = "lblSenderURL"
        Me.lblSenderURL.TabIndex = 7
        '
        'txtSenderURL
        '
        Me.txtSenderURL.Location = New System.Drawing.Point(130, 136)
        Me.txtSenderURL.Size = New System.Drawing.Size(250, 20)
        Me.txtSenderURL.Name = "txtSenderURL"
        Me.txtSenderURL.TabIndex = 8
        '
        'lblSenderURLUnicode
        '
        Me.lblSenderURLUnicode.AutoSize = True
        Me.lblSenderURLUnicode.Location = New System.Drawing.Point(12, 167)
        Me.lblSenderURLUnicode.Text = "Unicode URL"
        Me.lblSenderURLUnicode.Name = "lblSenderURLUnicode"
        Me.lblSenderURLUnicode.TabIndex = 9
        '
        'txtSenderURLUnicode
        '
        Me.txtSenderURLUnicode.Location = New System.Drawing.Point(130, 164)
        Me.txtSenderURLUnicode.Size = New System.Drawing.Size(250, 20)
        Me.txtSenderURLUnicode.Name = "txtSenderURLUnicode"
        Me.txtSenderURLUnicode.TabIndex = 10
        '
        'lblDefaultPort
        '
        Me.lblDefaultPort.AutoSize = True
        Me.lblDefaultPort.Location = New System.Drawing.Point(12, 195)
        Me.lblDefaultPort.Text = "Default Port"
        Me.lblDefaultPort.Name = "lblDefaultPort"
        Me.lblDefaultPort.TabIndex = 11
        '
        'lstDefaultPort
        '
        Me.lstDefaultPort.Location = New System.Drawing.Point(130, 192)
        Me.lstDefaultPort.Size = New System.Drawing.Size(250, 20)
        Me.lstDefaultPort.Name = "lstDefaultPort"
        Me.lstDefaultPort.TabIndex = 12
        '
        'lblBaudrate
        '
        Me.lblBaudrate.AutoSize = True
        Me.lblBaudrate.Location = New System.Drawing.Point(12, 223)
        Me.lblBaudrate.Text = "Baud Rate"
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.TabIndex = 13
        '
        'lstBaudrate
        '
        Me.lstBaudrate.Location = New System.Drawing.Point(130, 220)
        Me.lstBaudrate.Size = New System.Drawing.Size(250, 20)
        Me.lstBaudrate.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.lstBaudrate.Text = "115200"
        Me.lstBaudrate.Name = "lstBaudrate"
        Me.lstBaudrate.TabIndex = 14
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Location = New System.Drawing.Point(12, 251)
        Me.lblDevice.Text = "Device"
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.TabIndex = 15
        '
        'nudDevice
        '
        Me.nudDevice.Location = New System.Drawing.Point(130, 248)
        Me.nudDevice.Size = New System.Drawing.Size(250, 20)
        Me.nudDevice.Name = "nudDevice"
        Me.nudDevice.TabIndex = 16
        '
        'lblManufacturer
        '
        Me.lblManufacturer.AutoSize = True
        Me.lblManufacturer.Location = New System.Drawing.Point(12, 279)
        Me.lblManufacturer.Text = "Manufacturer"
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.TabIndex = 17
        '
        'txtManufacturer
        '
        Me.txtManufacturer.Location = New System.Drawing.Point(130, 276)
        Me.txtManufacturer.Size = New System.Drawing.Size(250, 20)
        Me.txtManufacturer.Name = "txtManufacturer"
        Me.txtManufacturer.TabIndex = 18
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.Location = New System.Drawing.Point(12, 307)
        Me.lblModel.Text = "Model"
        Me.lblModel.Name = "lblModel"
        Me.lblModel.TabIndex = 19
        '
        'txtModel
        '
        Me.txtModel.Location = New System.Drawing.Point(130, 304)
        Me.txtModel.Size = New System.Drawing.Size(250, 20)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.TabIndex = 20
        '
        'lblIMSI
        '
        Me.lblIMSI.AutoSize = True
        Me.lblIMSI.Location = New System.Drawing.Point(12, 335)
        Me.lblIMSI.Text = "IMSI"
        Me.lblIMSI.Name = "lblIMSI"
        Me.lblIMSI.TabIndex = 21
        '
        'txtIMSI
        '
        Me.txtIMSI.Location = New System.Drawing.Point(130, 332)
        Me.txtIMSI.Size = New System.Drawing.Size(250, 20)
        Me.txtIMSI.Name = "txtIMSI"
        Me.txtIMSI.TabIndex = 22
        '
        'lblDelay
        '
        Me.lblDelay.AutoSize = True
        Me.lblDelay.Location = New System.Drawing.Point(12, 363)
        Me.lblDelay.Text = "Sending Delay (sec)"
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.TabIndex = 23
        '
        'nudDelay
        '
        Me.nudDelay.Location = New System.Drawing.Point(130, 360)
        Me.nudDelay.Size = New System.Drawing.Size(250, 20)
        Me.nudDelay.Maximum = 3600
        Me.nudDelay.Name = "nudDelay"
        Me.nudDelay.TabIndex = 24
        '
        'btnReadPort
        '
        Me.btnReadPort.Location = New System.Drawing.Point(386, 192)
        Me.btnReadPort.Size = New System.Drawing.Size(84, 23)
        Me.btnReadPort.Text = "&Read Port"
        Me.btnReadPort.Name = "btnReadPort"
        Me.btnReadPort.TabIndex = 25
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Location = New System.Drawing.Point(386, 52)
        Me.btnClear.Size = New System.Drawing.Size(84, 23)
        Me.btnClear.Text = "C&lear"
        Me.btnClear.Name = "btnClear"
        Me.btnClear.TabIndex = 26
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(386, 80)
        Me.btnAdd.Size = New System.Drawing.Size(84, 23)
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 27
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(386, 108)
        Me.btnUpdate.Size = New System.Drawing.Size(84, 23)
        Me.btnUpdate.Text = "&Update"
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 28
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(386, 136)
        Me.btnDelete.Size = New System.Drawing.Size(84, 23)
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 29
        '
        'lstList
        '
        Me.lstList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstList.Location = New System.Drawing.Point(476, 52)
        Me.lstList.Size = New System.Drawing.Size(200, 355)
        Me.lstList.Name = "lstList"
        Me.lstList.TabIndex = 30
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btncClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 422)
        Me.pnlBottom.Size = New System.Drawing.Size(688, 50)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.TabIndex = 31
        '
        'btncClose
        '
        Me.btncClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncClose.Location = New System.Drawing.Point(577, 11)
        Me.btncClose.Size = New System.Drawing.Size(100, 28)
        Me.btncClose.Text = "&Close"
        Me.btncClose.Name = "btncClose"
        Me.btncClose.TabIndex = 32
        '
        'frmManageSenderProfiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(688, 472)
        Me.Text = "Sender Profiles"
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lstList)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnReadPort)
        Me.Controls.Add(Me.nudDelay)
        Me.Controls.Add(Me.lblDelay)
        Me.Controls.Add(Me.txtIMSI)
        Me.Controls.Add(Me.lblIMSI)
        Me.Controls.Add(Me.txtModel)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.txtManufacturer)
        Me.Controls.Add(Me.lblManufacturer)
        Me.Controls.Add(Me.nudDevice)
        Me.Controls.Add(Me.lblDevice)
        Me.Controls.Add(Me.lstBaudrate)
        Me.Controls.Add(Me.lblBaudrate)
        Me.Controls.Add(Me.lstDefaultPort)
        Me.Controls.Add(Me.lblDefaultPort)
        Me.Controls.Add(Me.txtSenderURLUnicode)
        Me.Controls.Add(Me.lblSenderURLUnicode)
        Me.Controls.Add(Me.txtSenderURL)
        Me.Controls.Add(Me.lblSenderURL)
        Me.Controls.Add(Me.txtSenderId)
        Me.Controls.Add(Me.lblSenderId)
        Me.Controls.Add(Me.lstType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmManageSenderProfiles"
        CType(Me.nudDevice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As SMSFrenzy.vTextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lstType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSenderId As System.Windows.Forms.Label
    Friend WithEvents txtSenderId As System.Windows.Forms.TextBox
    Friend WithEvents lblSenderURL As System.Windows.Forms.Label
    Friend WithEvents txtSenderURL As System.Windows.Forms.TextBox
    Friend WithEvents lblSenderURLUnicode As System.Windows.Forms.Label
    Friend WithEvents txtSenderURLUnicode As System.Windows.Forms.TextBox
    Friend WithEvents lblDefaultPort As System.Windows.Forms.Label
    Friend WithEvents lstDefaultPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaudrate As System.Windows.Forms.Label
    Friend WithEvents lstBaudrate As System.Windows.Forms.ComboBox
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents nudDevice As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents txtManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents lblIMSI As System.Windows.Forms.Label
    Friend WithEvents txtIMSI As System.Windows.Forms.TextBox
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents nudDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnReadPort As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lstList As System.Windows.Forms.ListBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btncClose As System.Windows.Forms.Button
End Class
