<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivate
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
        Dim Label2 As System.Windows.Forms.Label
        Dim lblOutlookEmail As System.Windows.Forms.Label
        Dim lblLocalDatabase As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.lblTItle = New System.Windows.Forms.Label
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlContent = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbnActByEmail = New System.Windows.Forms.RadioButton
        Me.rbnActByInternet = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lbnCopyEmail = New System.Windows.Forms.LinkLabel
        Me.chkMailReceived = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtActivationEmail = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtActivationNo = New System.Windows.Forms.TextBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtInternetActNoReceived = New System.Windows.Forms.TextBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.lblMsg = New System.Windows.Forms.Label
        Me.lbnChangeSrNo = New System.Windows.Forms.LinkLabel
        Label2 = New System.Windows.Forms.Label
        lblOutlookEmail = New System.Windows.Forms.Label
        lblLocalDatabase = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(9, 24)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(99, 20)
        Label2.TabIndex = 0
        Label2.Text = "Processing..."
        '
        'lblOutlookEmail
        '
        lblOutlookEmail.AutoSize = True
        lblOutlookEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblOutlookEmail.Location = New System.Drawing.Point(9, 10)
        lblOutlookEmail.Name = "Label3"
        lblOutlookEmail.Size = New System.Drawing.Size(117, 20)
        lblOutlookEmail.TabIndex = 0
        lblOutlookEmail.Text = "Activation Data"
        '
        'lblLocalDatabase
        '
        lblLocalDatabase.AutoSize = True
        lblLocalDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLocalDatabase.Location = New System.Drawing.Point(3, 20)
        lblLocalDatabase.Name = "Label4"
        lblLocalDatabase.Size = New System.Drawing.Size(112, 20)
        lblLocalDatabase.TabIndex = 3
        lblLocalDatabase.Text = "Activate using:"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(9, 24)
        Label4.Name = "Label1"
        Label4.Size = New System.Drawing.Size(149, 20)
        Label4.TabIndex = 0
        Label4.Text = "Enter Activation No:"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblTItle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1038, 50)
        Me.pnlTop.TabIndex = 1
        '
        'lblTItle
        '
        Me.lblTItle.AutoSize = True
        Me.lblTItle.BackColor = System.Drawing.Color.Transparent
        Me.lblTItle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTItle.ForeColor = System.Drawing.Color.White
        Me.lblTItle.Location = New System.Drawing.Point(12, 12)
        Me.lblTItle.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTItle.Name = "lblTItle"
        Me.lblTItle.Size = New System.Drawing.Size(158, 20)
        Me.lblTItle.TabIndex = 14
        Me.lblTItle.Text = "Activate your product"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnBack)
        Me.pnlBottom.Controls.Add(Me.btnNext)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 467)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1038, 50)
        Me.pnlBottom.TabIndex = 2
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(681, 11)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(100, 28)
        Me.btnBack.TabIndex = 2
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Visible = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(822, 11)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(2)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(100, 28)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "&Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(926, 11)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlContent
        '
        Me.pnlContent.AutoScroll = True
        Me.pnlContent.Controls.Add(Me.Panel1)
        Me.pnlContent.Controls.Add(Me.Panel2)
        Me.pnlContent.Controls.Add(Me.Panel3)
        Me.pnlContent.Controls.Add(Me.Panel4)
        Me.pnlContent.Controls.Add(Me.Panel5)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 50)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(1038, 417)
        Me.pnlContent.TabIndex = 3
        Me.pnlContent.WrapContents = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbnChangeSrNo)
        Me.Panel1.Controls.Add(Me.rbnActByEmail)
        Me.Panel1.Controls.Add(lblLocalDatabase)
        Me.Panel1.Controls.Add(Me.rbnActByInternet)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(487, 177)
        Me.Panel1.TabIndex = 0
        '
        'rbnActByEmail
        '
        Me.rbnActByEmail.AutoSize = True
        Me.rbnActByEmail.Location = New System.Drawing.Point(54, 72)
        Me.rbnActByEmail.Name = "rbnActByEmail"
        Me.rbnActByEmail.Size = New System.Drawing.Size(55, 17)
        Me.rbnActByEmail.TabIndex = 4
        Me.rbnActByEmail.Text = "Offline"
        Me.rbnActByEmail.UseVisualStyleBackColor = True
        '
        'rbnActByInternet
        '
        Me.rbnActByInternet.AutoSize = True
        Me.rbnActByInternet.Checked = True
        Me.rbnActByInternet.Location = New System.Drawing.Point(54, 49)
        Me.rbnActByInternet.Name = "rbnActByInternet"
        Me.rbnActByInternet.Size = New System.Drawing.Size(61, 17)
        Me.rbnActByInternet.TabIndex = 2
        Me.rbnActByInternet.TabStop = True
        Me.rbnActByInternet.Text = "Internet"
        Me.rbnActByInternet.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Label2)
        Me.Panel2.Location = New System.Drawing.Point(496, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(487, 177)
        Me.Panel2.TabIndex = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 63)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(460, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbnCopyEmail)
        Me.Panel3.Controls.Add(Me.chkMailReceived)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.txtActivationEmail)
        Me.Panel3.Controls.Add(lblOutlookEmail)
        Me.Panel3.Location = New System.Drawing.Point(989, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(487, 186)
        Me.Panel3.TabIndex = 3
        '
        'lbnCopyEmail
        '
        Me.lbnCopyEmail.AutoSize = True
        Me.lbnCopyEmail.Location = New System.Drawing.Point(378, 19)
        Me.lbnCopyEmail.Name = "lbnCopyEmail"
        Me.lbnCopyEmail.Size = New System.Drawing.Size(70, 13)
        Me.lbnCopyEmail.TabIndex = 4
        Me.lbnCopyEmail.TabStop = True
        Me.lbnCopyEmail.Text = "Copy this text"
        '
        'chkMailReceived
        '
        Me.chkMailReceived.AutoSize = True
        Me.chkMailReceived.BackColor = System.Drawing.Color.Transparent
        Me.chkMailReceived.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMailReceived.Location = New System.Drawing.Point(13, 165)
        Me.chkMailReceived.Name = "chkMailReceived"
        Me.chkMailReceived.Size = New System.Drawing.Size(195, 17)
        Me.chkMailReceived.TabIndex = 3
        Me.chkMailReceived.Text = "I've received Activation Email"
        Me.chkMailReceived.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(13, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(444, 31)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Copy and send above data to our support department via. email or telephone. You w" & _
            "ill receive Activation Number from us, soon after sending this email."
        '
        'txtActivationEmail
        '
        Me.txtActivationEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationEmail.Location = New System.Drawing.Point(13, 35)
        Me.txtActivationEmail.Multiline = True
        Me.txtActivationEmail.Name = "txtActivationEmail"
        Me.txtActivationEmail.ReadOnly = True
        Me.txtActivationEmail.Size = New System.Drawing.Size(435, 91)
        Me.txtActivationEmail.TabIndex = 1
        Me.txtActivationEmail.Text = "Product: SMS Frenzy Standard" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Product Serial No: {0}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Serial No: {1}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Customer Name: {" & _
            "2}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Company Name: {3}"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtActivationNo)
        Me.Panel4.Controls.Add(Label4)
        Me.Panel4.Location = New System.Drawing.Point(1482, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(487, 177)
        Me.Panel4.TabIndex = 4
        '
        'txtActivationNo
        '
        Me.txtActivationNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationNo.Location = New System.Drawing.Point(13, 60)
        Me.txtActivationNo.Name = "txtActivationNo"
        Me.txtActivationNo.Size = New System.Drawing.Size(435, 29)
        Me.txtActivationNo.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtInternetActNoReceived)
        Me.Panel5.Controls.Add(Me.lblDesc)
        Me.Panel5.Controls.Add(Me.lblMsg)
        Me.Panel5.Location = New System.Drawing.Point(1975, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(487, 177)
        Me.Panel5.TabIndex = 5
        '
        'txtInternetActNoReceived
        '
        Me.txtInternetActNoReceived.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInternetActNoReceived.Location = New System.Drawing.Point(17, 115)
        Me.txtInternetActNoReceived.Name = "txtInternetActNoReceived"
        Me.txtInternetActNoReceived.Size = New System.Drawing.Size(435, 29)
        Me.txtInternetActNoReceived.TabIndex = 2
        '
        'lblDesc
        '
        Me.lblDesc.Location = New System.Drawing.Point(10, 60)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(455, 52)
        Me.lblDesc.TabIndex = 1
        Me.lblDesc.Text = "Label3"
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(9, 24)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(77, 20)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = "Complete"
        '
        'lbnChangeSrNo
        '
        Me.lbnChangeSrNo.LinkArea = New System.Windows.Forms.LinkArea(64, 10)
        Me.lbnChangeSrNo.Location = New System.Drawing.Point(9, 126)
        Me.lbnChangeSrNo.Name = "lbnChangeSrNo"
        Me.lbnChangeSrNo.Size = New System.Drawing.Size(462, 36)
        Me.lbnChangeSrNo.TabIndex = 5
        Me.lbnChangeSrNo.TabStop = True
        Me.lbnChangeSrNo.Text = "Note: If you have received a new Product Serial No then please, Click Here to cha" & _
            "nge your current serial No"
        Me.lbnChangeSrNo.UseCompatibleTextRendering = True
        '
        'frmActivate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1038, 517)
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActivate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activation Form"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlContent.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTItle As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlContent As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtActivationEmail As System.Windows.Forms.TextBox
    Friend WithEvents rbnActByInternet As System.Windows.Forms.RadioButton
    Friend WithEvents rbnActByEmail As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtActivationNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkMailReceived As System.Windows.Forms.CheckBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtInternetActNoReceived As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lbnCopyEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnChangeSrNo As System.Windows.Forms.LinkLabel
End Class
